Imports braneTec
Imports cspModCommon.modCommon
Imports FarPoint.Win.Spread
Imports Xunit

''' <summary>Review statistics (frmSimsaList, frmSimsaTotal): rebuild the result tables in database test from the received review (f01xx/f02xx).</summary>
<Collection("db")>
Public Class SimsaStatTests
    ''' <summary>
    ''' The review month shared by the batch row, the month tables and Cleanup. The claim-table
    ''' suffix: the gi/gn tables in the gdisk01 database are named by prefix plus this value, so
    ''' Cleanup can drop exactly them.
    ''' </summary>
    Private Const Ym = "202503"
    Private Const GFile = "eb1202503"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test in this class runs with the Korean
    ''' culture set on its own thread.
    ''' </summary>
    Public Sub New()
        KoreanCulture()
    End Sub

    ''' <summary>A Korean culture as on the PC the EMR runs on (dates typed yyyy-MM-dd): the host sets it.</summary>
    Public Shared Sub KoreanCulture()
        ' Only the current thread's culture changes, so code the forms run on other threads keeps
        ' the process default.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ko-KR")
    End Sub

    ''' <summary>March 2025, outpatient health insurance, first batch (claim 2025030907, receipt 9900001): one patient, one adjusted line.</summary>
    Public Shared Sub MakeReviewRows()
        ' Starts from a clean state, so rows left by an earlier failed run (the tests call Cleanup
        ' outside any Finally) cannot double the expected single rows.
        Cleanup()
        ' Makes sure every table the rows below go into exists before any INSERT runs.
        TableCreate(myCon, "", WSREC.DBDir, New String() {"chasu", "ed", "f0102", "f0202", "f0203", "n0102", "n0202", "n0203"})
        ' The stored procedures create the per-claim gi/gn tables for GFile and the month tables
        ' for Ym; the INSERTs into gi/gn below depend on this.
        My_EXECUTE(myCon, $"CALL make_claim_tables('gdisk01', '{GFile}')", WSREC.DBDir)
        My_EXECUTE(myCon, $"CALL make_month_tables('jinryo01', '{Ym}')", WSREC.DBDir)
        ' One batch row for claim number 907 in Ym; the forms' batch grid is expected to list
        ' exactly this row once the date range is set.
        My_EXECUTE(myCon, $"INSERT INTO chasu (chasu_ym, chasu_chungno, chasu_saup, chasu_weibgu, chasu_gubun, chasu_sde, chasu_chasu, chasu_han, chasu_week, chasu_ymd)
            VALUES ('{Ym}', 907, '01', '2', 'b', 'e', 1, 'N', '0', '20250410')", WSREC.DBDir)
        ' REPLACE rather than INSERT so a rerun does not fail on an existing code; this row
        ' supplies the reason name the result table copies for code A.
        My_EXECUTE(myCon, "REPLACE INTO ed (ed_site, ed_code, ed_gubun, ed_myung) VALUES ('0', 'A', 'A', '의학적 타당성 없음')", WSREC.DBDir)
        ' Receipt header tying receipt 9900001 to claim 2025030907; Cleanup removes every f01/f02
        ' row by this receipt number.
        My_EXECUTE(myCon, "INSERT INTO f0102 (f0102_jupnum, f0102_chnum, f0102_gubun, f0102_bojonggubun, f0102_jupgubun, f0102_chunggu)
            VALUES ('9900001', '2025030907', '7AT', '4', '2', '1')", WSREC.DBDir)
        ' Claimed total 20000 splits into 14000 claimed plus 6000 patient share; reviewed total
        ' 19000 splits into 13000 plus 6000; the 1000 gap is the adjusted amount in
        ' f0202_jo1kumak.
        My_EXECUTE(myCon, "INSERT INTO f0202 (f0202_jupnum, f0202_cnum, f0202_milyun, f0202_mcnum, f0202_chilyun, f0202_suname, f0202_saupkiho,
            f0202_cchongkumak, f0202_cchungkumak, f0202_cboninkumak, f0202_schongkumak, f0202_sbokumak, f0202_sboninkumak, f0202_jo1kumak)
            VALUES ('9900001', '2025030907', '00001', '0000000001', '0001', '홍길동', '12345678', 20000, 14000, 6000, 19000, 13000, 6000, 1000)", WSREC.DBDir)
        ' The one adjusted line: its mcnum, chilyun and milyun match the f0202 row above, and it
        ' adjusts 1000 with reason A1.
        My_EXECUTE(myCon, "INSERT INTO f0203 (f0203_jupnum, f0203_mcnum, f0203_chilyun, f0203_milyun, f0203_julnum, f0203_sayu, f0203_jokumak)
            VALUES ('9900001', '0000000001', '0001', '00001', 1, 'A1', 1000)", WSREC.DBDir)
        ' The claimed statement in the claim tables; gi_ilyun 00001 matches f0202_milyun, which is
        ' how the review rows find the chart number 00000777.
        My_EXECUTE(myCon, $"INSERT INTO gi{GFile} (gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_dup, gi_ilyun, gi_jumin, gi_naewonil, gi_enctype)
            VALUES ('01', '2', '00000777', '04', '0', 1, '00001', '', '9000000000000000000000000000000', '')", "gdisk01")
        ' The statement's item line AA154 with unit price and amount 1000, the item the adjusted
        ' line refers to; gn_gasangu is the surcharge type one test clears.
        My_EXECUTE(myCon, $"INSERT INTO gn{GFile} (gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_ackgubun, gn_gidup, gn_dup, gn_yscode, gn_ycode, gn_myung, gn_hcode, gn_mcode, gn_danga, gn_kumak, gn_gasangu)
            VALUES ('01', '2', '00000777', '04', '0', 1, '1', 'AA154', 'AA154', '재진진찰료', '01', '01', 1000, 1000, '1')", "gdisk01")
    End Sub

    ''' <summary>
    ''' Deletes only the rows keyed by receipt 9900001 and batch 907 and drops the two claim tables,
    ''' so other data in these shared tables is kept. TableExist guards each DELETE so Cleanup also
    ''' works before the tables were ever created.
    ''' </summary>
    Public Shared Sub Cleanup()
        For Each t In {"f0102", "f0202", "f0203"}
            If TableExist(myCon, "", WSREC.DBDir, t) Then My_EXECUTE(myCon, $"DELETE FROM {t} WHERE {t}_jupnum = '9900001'", WSREC.DBDir)
        Next
        If TableExist(myCon, "", WSREC.DBDir, "chasu") Then My_EXECUTE(myCon, $"DELETE FROM chasu WHERE chasu_ym = '{Ym}' AND chasu_chungno = 907", WSREC.DBDir)
        My_EXECUTE(myCon, $"DROP TABLE IF EXISTS gi{GFile}, gn{GFile}", "gdisk01")
    End Sub

    ''' <summary>
    ''' Runs frmSimsaList end to end: batch selection, rebuild of simlist/simrlt, and the empty
    ''' case.
    ''' </summary>
    <Fact>
    Public Sub SimsaList_rebuilds_the_result_tables_from_the_received_review()
        MakeReviewRows()
        Using New MessageCloser
            Dim f As New frmSimsaList
            f.Show()
            Application.DoEvents()
            ' Both dates are set to the first of the review month; the batch grid read just after
            ' is expected to show the 907 batch.
            Ctl(Of DevComponents.Editors.DateTimeAdv.DateTimeInput)(f, "dtpSymd").Value = New Date(2025, 3, 1)
            Ctl(Of DevComponents.Editors.DateTimeAdv.DateTimeInput)(f, "dtpEymd").Value = New Date(2025, 3, 1)
            Dim chasu = Ctl(Of FpSpread)(f, "sprChasu").Sheets(0)
            Assert.Equal(1, chasu.RowCount)
            ' Columns are looked up by header text, so a column reorder in the form does not break
            ' the check.
            Assert.Equal("9900001", chasu.Cells(0, chasu.Columns("접수번호").Index).Text)

            ' btnStart rebuilds the result tables from the ticked batches.
            Ctl(Of DevComponents.DotNetBar.ButtonX)(f, "btnStart").PerformClick()
            Application.DoEvents()

            ' The result tables carry the COMNAME suffix and live in the "test" database, not in
            ' WSREC.DBDir.
            Dim sl = My_SELECT(myCon, "SELECT sl_chart, sl_chong, sl_rchong, sl_jupsuno FROM simlist" & COMNAME, "test")
            Assert.Equal(1, sl.Rows.Count)
            Assert.Equal("00000777", sl.Rows(0)("sl_chart"))
            ' 20000 is f0202_cchongkumak, the claimed total of the one statement.
            Assert.Equal(20000.0, CDbl(sl.Rows(0)("sl_chong")))
            Dim sr = My_SELECT(myCon, "SELECT sr_yscode, sr_sayu, sr_jojung, sr_sayumyung FROM simrlt" & COMNAME, "test")
            Assert.Equal(1, sr.Rows.Count)
            Assert.Equal("AA154", sr.Rows(0)("sr_yscode"))
            ' The line's reason A1 is stored as A, and its name comes from the ed row with code A
            ' inserted in MakeReviewRows.
            Assert.Equal("A", sr.Rows(0)("sr_sayu"))
            Assert.Equal(1000.0, CDbl(sr.Rows(0)("sr_jojung")))
            Assert.Equal("의학적 타당성 없음", sr.Rows(0)("sr_sayumyung"))
            Assert.True(Ctl(Of FpSpread)(f, "sprList").Sheets(0).RowCount > 0)

            ' With no batch ticked the list is empty.
            chasu.Cells(0, 0).Value = False
            ' Rerun with the only batch unticked: the list must come out empty rather than keep
            ' the previous result.
            Ctl(Of DevComponents.DotNetBar.ButtonX)(f, "btnStart").PerformClick()
            Application.DoEvents()
            Assert.Equal(0, Ctl(Of FpSpread)(f, "sprList").Sheets(0).RowCount)
            f.Close()
        End Using
        ' Not in a Finally; a failed assertion leaves rows that the next MakeReviewRows removes
        ' first.
        Cleanup()
    End Sub

    <Fact>
    Public Sub SimsaTotal_totals_the_claimed_and_reviewed_amounts_by_type()
        MakeReviewRows()
        ' frmSimsaTotal reads the claimed amounts and week from gi, so the statement gets totals
        ' matching f0202: 20000 = 14000 + 6000.
        My_EXECUTE(myCon, $"UPDATE gi{GFile} SET gi_week = '0', gi_chong = 20000, gi_chung = 14000, gi_bon = 6000", "gdisk01")
        Using New MessageCloser
            Dim f As New frmSimsaTotal
            f.Show()
            Application.DoEvents()
            Ctl(Of DevComponents.Editors.DateTimeAdv.DateTimeInput)(f, "dtpSymd").Value = New Date(2025, 3, 1)
            Ctl(Of DevComponents.Editors.DateTimeAdv.DateTimeInput)(f, "dtpEymd").Value = New Date(2025, 3, 1)
            Dim chasu = Ctl(Of FpSpread)(f, "sprChasu").Sheets(0)
            Assert.Equal(1, chasu.RowCount)

            Ctl(Of DevComponents.DotNetBar.ButtonX)(f, "btnStart").PerformClick()
            Application.DoEvents()

            ' One row is expected because the data has one statement of one type.
            Dim st = My_SELECT(myCon, "SELECT st_gubun, st_yuhyung, st_chong, st_chung, st_rchong, st_rchung, st_count FROM simtotal" & COMNAME, "test")
            Assert.Equal(1, st.Rows.Count)
            Assert.Equal("1", st.Rows(0)("st_gubun"))
            ' 14000 is the gi_chung set above; 19000 and 13000 are the reviewed f0202_schongkumak
            ' and f0202_sbokumak.
            Assert.Equal(14000.0, CDbl(st.Rows(0)("st_chung")))
            Assert.Equal(19000.0, CDbl(st.Rows(0)("st_rchong")))
            Assert.Equal(13000.0, CDbl(st.Rows(0)("st_rchung")))
            Assert.True(Ctl(Of FpSpread)(f, "sprList").Sheets(0).RowCount > 0)

            ' With no batch ticked the table is empty.
            chasu.Cells(0, chasu.Columns("C").Index).Value = False
            ' Here the tick column is found by its header C, unlike frmSimsaList, where column 0
            ' is used.
            Ctl(Of DevComponents.DotNetBar.ButtonX)(f, "btnStart").PerformClick()
            Application.DoEvents()
            Assert.Equal(0, Ctl(Of FpSpread)(f, "sprList").Sheets(0).RowCount)
            f.Close()
        End Using
        Cleanup()
    End Sub

    ''' <summary>
    ''' Worked case: adjusted 500 on unit price 1000 gives an adjusted quantity of 500 / 1000 = 0.5,
    ''' which every total row must show as 0.50, not 0 or 1.
    ''' </summary>
    <Fact>
    Public Sub SimsaList_category_totals_keep_a_fractional_adjusted_quantity()
        ' MakeReviewRows sets reason A1; the update below switches the line to D1, since reason A
        ' always shows 0.
        MakeReviewRows()
        ' 500 adjusted on a unit price of 1,000: an adjusted quantity of 0.5 (reason "A" always shows 0).
        My_EXECUTE(myCon, "UPDATE f0203 SET f0203_jokumak = 500, f0203_sayu = 'D1' WHERE f0203_jupnum = '9900001'", WSREC.DBDir)
        Using New MessageCloser
            Dim f As New frmSimsaList
            f.Show()
            Application.DoEvents()
            Ctl(Of DevComponents.Editors.DateTimeAdv.DateTimeInput)(f, "dtpSymd").Value = New Date(2025, 3, 1)
            Ctl(Of DevComponents.Editors.DateTimeAdv.DateTimeInput)(f, "dtpEymd").Value = New Date(2025, 3, 1)
            ' Only the dates are set; the batch is expected ticked by default, as the first test's
            ' uncheck step implies.
            Ctl(Of DevComponents.DotNetBar.ButtonX)(f, "btnStart").PerformClick()
            Application.DoEvents()

            Dim sh = Ctl(Of FpSpread)(f, "sprList").Sheets(0)
            ' Total rows are recognised by 합계 or 합 계 in the 명칭 column, since both spellings are
            ' matched; two such rows are expected for one category.
            Dim totals = Enumerable.Range(0, sh.RowCount).Where(Function(r) sh.Cells(r, sh.Columns("명칭").Index).Text.Contains("합계") OrElse sh.Cells(r, sh.Columns("명칭").Index).Text.Contains("합 계")).ToList()
            Assert.Equal(2, totals.Count)
            ' Row 0 is the detail line itself; its quantity must already read 0.50 before the
            ' totals repeat it.
            Assert.Equal("0.50", sh.Cells(0, sh.Columns("조정량").Index).Text)
            For Each r In totals
                Assert.Equal("0.50", sh.Cells(r, sh.Columns("조정량").Index).Text)
            Next
            f.Close()
        End Using
        Cleanup()
    End Sub

    <Fact>
    Public Sub SimsaList_lists_an_adjusted_line_whose_item_has_no_surcharge_type()
        MakeReviewRows()
        ' An item with a NULL surcharge type must still yield a result row rather than being
        ' dropped by the join or the grouping.
        My_EXECUTE(myCon, $"UPDATE gn{GFile} SET gn_gasangu = NULL", "gdisk01")
        Using New MessageCloser
            Dim f As New frmSimsaList
            f.Show()
            Application.DoEvents()
            Ctl(Of DevComponents.Editors.DateTimeAdv.DateTimeInput)(f, "dtpSymd").Value = New Date(2025, 3, 1)
            Ctl(Of DevComponents.Editors.DateTimeAdv.DateTimeInput)(f, "dtpEymd").Value = New Date(2025, 3, 1)
            Ctl(Of DevComponents.DotNetBar.ButtonX)(f, "btnStart").PerformClick()
            Application.DoEvents()

            Dim sr = My_SELECT(myCon, "SELECT sr_yscode, sr_jojung, sr_jogasan FROM simrlt" & COMNAME, "test")
            Assert.Equal(1, sr.Rows.Count)
            Assert.Equal("AA154", sr.Rows(0)("sr_yscode"))
            ' sr_jogasan is expected to equal the full 1000 adjusted, even without a surcharge
            ' type.
            Assert.Equal(1000.0, CDbl(sr.Rows(0)("sr_jogasan")))
            f.Close()
        End Using
        Cleanup()
    End Sub

    <Fact>
    Public Sub SimsaTotal_gives_a_held_statement_no_reviewed_amounts_of_the_one_before()
        MakeReviewRows()
        ' The medical-aid review tables, created only for this test; the Finally below empties its
        ' rows from them.
        TableCreate(myCon, "", WSREC.DBDir, New String() {"f0602", "f0603"})
        ' Medical aid (05): statement 00001 was reviewed (f0602), statement 00002 is held (reason B on line 0).
        My_EXECUTE(myCon, "UPDATE f0102 SET f0102_bojonggubun = '5' WHERE f0102_jupnum = '9900001'", WSREC.DBDir)
        ' Adds two medical-aid (05) statements next to the 04 row from MakeReviewRows: 00001
        ' claims 14000 and 00002, for chart 00000778, claims 7000.
        My_EXECUTE(myCon, $"INSERT INTO gi{GFile} (gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_dup, gi_ilyun, gi_week, gi_chong, gi_chung, gi_bon)
            VALUES ('01', '2', '00000777', '05', '0', 1, '00001', '0', 20000, 14000, 6000), ('01', '2', '00000778', '05', '0', 1, '00002', '0', 10000, 7000, 3000)", "gdisk01")
        ' Only statement 00001 has a reviewed row: 19000/13000 reviewed, with 700 and 500 as the
        ' p-amounts.
        My_EXECUTE(myCon, "INSERT INTO f0602 (f0602_jupnum, f0602_cnum, f0602_milyun, f0602_mcnum, f0602_chilyun, f0602_schongkumak, f0602_sbohokumak, f0602_spchongkumak, f0602_spchungkumak)
            VALUES ('9900001', '2025030907', '00001', '0000000001', '0001', 19000, 13000, 700, 500)", WSREC.DBDir)
        My_EXECUTE(myCon, "INSERT INTO f0603 (f0603_jupnum, f0603_cnum, f0603_mcnum, f0603_chilyun, f0603_milyun, f0603_julnum, f0603_sayu)
            VALUES ('9900001', '2025030907', '0000000002', '0001', '00002', 0, 'B1')", WSREC.DBDir)
        ' Reason name for code B; the Finally deletes it again by this name.
        My_EXECUTE(myCon, "INSERT INTO ed (ed_site, ed_index, ed_code, ed_gubun, ed_myung) VALUES ('0', '0', 'B', 'B', '보류(시험)')", WSREC.DBDir)
        ' Try/Finally so the f0602, f0603 and ed rows are removed even when an assertion fails,
        ' since Cleanup does not touch them.
        Try
            Using New MessageCloser
                Dim f As New frmSimsaTotal
                f.Show()
                Application.DoEvents()
                Ctl(Of DevComponents.Editors.DateTimeAdv.DateTimeInput)(f, "dtpSymd").Value = New Date(2025, 3, 1)
                Ctl(Of DevComponents.Editors.DateTimeAdv.DateTimeInput)(f, "dtpEymd").Value = New Date(2025, 3, 1)
                Ctl(Of DevComponents.DotNetBar.ButtonX)(f, "btnStart").PerformClick()
                Application.DoEvents()

                Dim st = My_SELECT(myCon, "SELECT SUM(st_boryu) AS boryu, SUM(st_r_pchongkumak) AS rpchong, SUM(st_r_pchungkumak) AS rpchung FROM simtotal" & COMNAME, "test")
                ' 7000 is the claimed amount of the held statement 00002; 700 and 500 come only
                ' from 00001's f0602 row, so the held statement must not inherit the reviewed
                ' amounts of the statement before it.
                Assert.Equal(7000.0, CDbl(st.Rows(0)("boryu")))
                Assert.Equal(700.0, CDbl(st.Rows(0)("rpchong")))
                Assert.Equal(500.0, CDbl(st.Rows(0)("rpchung")))
                f.Close()
            End Using
        Finally
            My_EXECUTE(myCon, "DELETE FROM f0602 WHERE f0602_jupnum = '9900001'", WSREC.DBDir)
            My_EXECUTE(myCon, "DELETE FROM f0603 WHERE f0603_jupnum = '9900001'", WSREC.DBDir)
            My_EXECUTE(myCon, "DELETE FROM ed WHERE ed_myung = '보류(시험)'", WSREC.DBDir)
            Cleanup()
        End Try
    End Sub

    <Fact>
    Public Sub SimsaList_clinic_totals_keep_a_fractional_adjusted_quantity()
        MakeReviewRows()
        ' 500 adjusted on a unit price of 1,000: an adjusted quantity of 0.5.
        My_EXECUTE(myCon, "UPDATE f0203 SET f0203_jokumak = 500, f0203_sayu = 'D1' WHERE f0203_jupnum = '9900001'", WSREC.DBDir)
        Using New MessageCloser
            Dim f As New frmSimsaList
            f.Show()
            Application.DoEvents()
            Ctl(Of DevComponents.Editors.DateTimeAdv.DateTimeInput)(f, "dtpSymd").Value = New Date(2025, 3, 1)
            Ctl(Of DevComponents.Editors.DateTimeAdv.DateTimeInput)(f, "dtpEymd").Value = New Date(2025, 3, 1)
            Ctl(Of DevComponents.DotNetBar.ButtonX)(f, "btnStart").PerformClick()
            Application.DoEvents()
            ' The listing by clinic (sheet 2), all clinics.
            CallPrivate(f, "JinchalDisplay", 2, "00")

            ' Sheet 2 is the clinic listing that JinchalDisplay filled; here columns are addressed
            ' by index, with 7 as the name column and 13 as the adjusted quantity.
            Dim sh = Ctl(Of FpSpread)(f, "sprList").Sheets(2)
            Dim totals = Enumerable.Range(0, sh.RowCount).Where(Function(r) sh.Cells(r, 7).Text.Contains("합계") OrElse sh.Cells(r, 7).Text.Contains("합 계")).ToList()
            ' Three total rows are expected in this listing, each repeating the 0.50 of the single
            ' line.
            Assert.Equal(3, totals.Count)
            Assert.Equal("0.50", sh.Cells(0, 13).Text)
            For Each r In totals
                Assert.Equal("0.50", sh.Cells(r, 13).Text)
            Next
            f.Close()
        End Using
        Cleanup()
    End Sub

End Class

''' <summary>Comwel API (frmComwelAPI + clsComwelAPI): pre-check results and receipt registration, against the stand-in at [Comwel] ApiUrl.</summary>
<Collection("db")>
Public Class ComwelTests

    ''' <summary>Makes the state after a Comwel first batch (claim 202503 0908) went to the pre-check (what the EDI preparation does).</summary>
    Private Shared Function SendCheck(Optional han As String = "N") As String
        ' Builds the batch record the pre-check call takes; Initialize must run first so the samR
        ' entries filled below exist.
        Dim c As New cspCalculateStructure.clsCalculateStructure.chasuRecord
        c.Initialize()
        ' Gubun S with claim number 908 in month 202503, the key of the chasu row the test
        ' inserts; han is passed through so callers can vary it.
        c.Ym = "202503" : c.Gubun = "S" : c.chungNo = 908 : c.Saup = "01" : c.Han = han
        ' Fills samR 1 to 7 with names M01 to M07 and placeholder content; entries 3 to 5 are then
        ' replaced with real statement data.
        For i = 1 To 7
            c.samR(i).Name = "M0" & i : c.samR(i).Content = "2025030908 " & i
        Next
        ' Two statements (M020.1); the second has detail lines (M020.3) but no diagnosis (M020.2).
        c.samR(3).Content = "202503090800001 홍길동" & vbCrLf & "202503090800002 김철수"
        ' A diagnosis line for statement 00001 only, so statement 00002 lacks one.
        c.samR(4).Content = "2025030908000011S6200"
        ' Detail lines for both statements; with the missing diagnosis this is expected to produce
        ' one normal and one to-check result.
        c.samR(5).Content = "2025030908000010001" & vbCrLf & "2025030908000020001"
        ' check_Jinryobi_API returns True when the pre-check request went through; it also stores
        ' a send number on the chasu row.
        Assert.True(braneTec.clsComwelAPI.check_Jinryobi_API(c))
        ' The send number is read back from chasu so the test can match it against the result
        ' grid.
        Return My_SELECT(myCon, "SELECT chasu_sndnumber FROM chasu WHERE chasu_ym = '202503' AND chasu_chungno = 908", WSREC.DBDir).Rows(0)(0).ToString()
    End Function

    <Fact>
    Public Sub ComwelAPI_lists_the_check_results_and_registers_the_receipt()
        TableCreate(myCon, "", WSREC.DBDir, New String() {"chasu", "baselist"})
        ' Removes any earlier 908 row, then inserts a fresh one with no send or receipt numbers.
        My_EXECUTE(myCon, "DELETE FROM chasu WHERE chasu_ym = '202503' AND chasu_chungno = 908", WSREC.DBDir)
        My_EXECUTE(myCon, "INSERT INTO chasu (chasu_ym, chasu_chungno, chasu_saup, chasu_weibgu, chasu_gubun, chasu_sde, chasu_chasu, chasu_han) VALUES ('202503', 908, '01', '2', 'S', 'e', 1, 'N')", WSREC.DBDir)
        ' The API key rows are stored in baselist under 산재; Load reloads the cached list so the
        ' client reads the new values.
        My_EXECUTE(myCon, "DELETE FROM baselist WHERE bl_gubun = '산재'; INSERT INTO baselist (bl_gubun, bl_name, bl_value1, bl_value2) VALUES ('산재', '산재API연동', 'KEY1', '1234')", WSREC.DBDir)
        cspModCommon.clsBaseList.Load()
        ' A doctor row the forms need; it is deleted again at the end of the test.
        My_EXECUTE(myCon, "DELETE FROM doctor WHERE doctor_code = 'D901'; INSERT INTO doctor (doctor_saup, doctor_code, doctor_name) VALUES ('01', 'D901', '김의사')", WSREC.DBDir)
        ' The logged-in user, which the receipt step records in chasu_acduser.
        cUsrR = UserLoad("tester")
        ' The server listens at the ini's ApiUrl and records registered receipts in Store;
        ' MessageCloser dismisses message boxes and counts them.
        Using server As New Comwel.ComwelServer(IniValue("Comwel", "ApiUrl")), closer As New MessageCloser
            Dim sndNo = SendCheck()
            Assert.NotEqual("", sndNo)

            Dim main As New frmChungGu
            main.Show()
            Ctl(Of Button)(main, "btnComwelAPI").PerformClick()
            Application.DoEvents()
            ' The button opens frmComwelAPI as a separate form, so it is taken from OpenForms;
            ' Single fails if none or several are open.
            Dim f = Application.OpenForms.OfType(Of frmComwelAPI)().Single()
            Ctl(Of DevExpress.XtraEditors.SimpleButton)(f, "btnSeek").PerformClick()
            Dim spr = Ctl(Of FpSpread)(f, "spr사전점검결과")
            Dim s = spr.Sheets(0)
            ' One row per sent batch; status 비정상 with 2 claimed, 1 normal and 1 to check reflects
            ' the statement without a diagnosis.
            Assert.Equal(1, s.RowCount)
            Assert.Equal(sndNo, s.Cells(0, s.Columns("전송번호").Index).Text)
            Assert.Equal("비정상", s.Cells(0, s.Columns("상태").Index).Text)
            Assert.Equal({"1 진료비", "2", "1", "1"}, {"민원구분", "청구건수", "정상건수", "확인대상건수"}.Select(Function(c) s.Cells(0, s.Columns(c).Index).Text))
            ' The claim number is shown as the month followed by the four-digit claim number.
            Assert.Equal("202503" & "0908", s.Cells(0, s.Columns("청구번호").Index).Text)

            ' The row's [접수] button
            f.GetType().GetMethod("spr사전점검결과_ButtonClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                Invoke(f, {spr, New EditorNotifyEventArgs(s, Nothing, 0, s.Columns("접수").Index)})
            ' The row's button is invoked through reflection on its private handler, with the
            ' event args pointing at row 0, column 접수.
            Dim ac = My_SELECT(myCon, "SELECT chasu_api, chasu_acnumber, chasu_acduser FROM chasu WHERE chasu_ym = '202503' AND chasu_chungno = 908", WSREC.DBDir).Rows(0)
            ' After receipt chasu_api becomes 2, and the receipt number is the one the server
            ' handed out for the single stored receipt.
            Assert.Equal("2", ac("chasu_api"))
            Assert.Equal(server.Store.Single().JeopsuNo, ac("chasu_acnumber"))
            Assert.Equal("tester", ac("chasu_acduser"))
            ' No message box may have appeared during the whole flow.
            Assert.Equal(0, closer.Count)
            f.Close()
            main.Close()
        End Using
        My_EXECUTE(myCon, "DELETE FROM chasu WHERE chasu_ym = '202503' AND chasu_chungno = 908; DELETE FROM doctor WHERE doctor_code = 'D901'", WSREC.DBDir)
    End Sub
End Class

''' <summary>Uploads prepared claims through Ref.CspLogs.UploadCh (frmEDIReady.sendAPIChunggu -> APISendService, called by the EDI preparation).</summary>
<Collection("db")>
Public Class ApiUploadTests

    <Fact>
    Public Sub SendAPIChunggu_uploads_each_prepared_claim_with_its_items()
        ' A local constant shadows the class-level GFile of SimsaStatTests with a different claim
        ' file.
        Const GFile = "sb1202503"
        ' All seven claim tables are dropped first so make_claim_tables builds them empty.
        My_EXECUTE(myCon, $"DROP TABLE IF EXISTS gi{GFile}, gn{GFile}, gs{GFile}, gc{GFile}, ge{GFile}, gy{GFile}, gt{GFile}", "gdisk01")
        My_EXECUTE(myCon, $"CALL make_claim_tables('gdisk01', '{GFile}')", WSREC.DBDir)
        TableCreate(myCon, "", WSREC.DBDir, "chupload")
        ' Rows are found by the chart number 00000888 inside the JSON text, both before the run
        ' and when cleaning up.
        My_EXECUTE(myCon, "DELETE FROM chupload WHERE cu_data LIKE '%00000888%'", WSREC.DBDir)
        ' The shared key columns in the same order in gi, gn, ge and gs, so each INSERT lists them
        ' first and then its own columns.
        Dim key = "'0', '01', '2', '00000888', '04', '0', '20250310', 1"
        My_EXECUTE(myCon, $"INSERT INTO gi{GFile} (gi_week, gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, gi_dup, gi_jumin) VALUES ({key}, {Encryptsql("8501011234567")});
            INSERT INTO gn{GFile} (gn_week, gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_ackgubun, gn_inymd, gn_gidup, gn_dup, gn_ycode, gn_myung, gn_yakgu) VALUES ({key}, '1', 'AA154', '재진진찰료', '1'), ({key}, '2', 'X0001', '빠지는 줄', '0');
            INSERT INTO ge{GFile} (ge_week, ge_saup, ge_weibgu, ge_chart, ge_yuhyung, ge_ackgubun, ge_inymd, ge_gidup, ge_dup, ge_ycode, ge_ysmyung, ge_yakgu, ge_ilto, ge_haesu, ge_chongto) VALUES ({key}, 1, '645100010', '원외처방약', '1', '0.5', '3', '3');
            INSERT INTO gs{GFile} (gs_week, gs_saup, gs_weibgu, gs_chart, gs_yuhyung, gs_ackgubun, gs_inymd, gs_gidup, gs_dup, gs_skcode) VALUES ({key}, '1', 'J00')", "gdisk01")

        ' Uploads the claims of gdisk01/GFile for week 0 and type 04; the upload lands in chupload
        ' later, hence the polling below.
        frmEDIReady.sendAPIChunggu("gdisk01", GFile, False, "0", "04")

        Dim dt As DataTable = Nothing
        ' Polls up to 100 times at 100 ms, about 10 seconds, and stops at the first row found.
        For i = 1 To 100
            dt = My_SELECT(myCon, "SELECT cu_data FROM chupload WHERE cu_data LIKE '%00000888%'", WSREC.DBDir)
            If dt.Rows.Count > 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal(1, dt.Rows.Count)
        ' cu_data is the uploaded claim as JSON.
        Dim ch = Newtonsoft.Json.Linq.JObject.Parse(dt.Rows(0)(0).ToString())
        Assert.Equal("b", ch("Gubun").ToString())
        Assert.Equal("1", ch("Chasu").ToString())
        Assert.Equal("20250310", ch("Symd").ToString())
        ' Sex and birthday are derived by the upload from the encrypted resident number, so they
        ' check the decryption path as well.
        Assert.Equal("M", ch("Info")("Sex").ToString())
        Assert.Equal("19850101", ch("Info")("Birthday").ToString())
        Assert.Equal({"AA154", "645100010"}, ch("Jy").Select(Function(j) j("Ycode").ToString()).ToArray())
        ' An outside prescription line carries its daily dose (0.5 x 3 times), not a rounded 0.
        Assert.Equal(1.5, CDbl(ch("Jy")(1)("Ilto")))
        ' The gs diagnosis J00 is expected as the first Sk entry.
        Assert.Equal("J00", ch("Sk")(0)("Code").ToString())
        My_EXECUTE(myCon, "DELETE FROM chupload WHERE cu_data LIKE '%00000888%'", WSREC.DBDir)
        My_EXECUTE(myCon, $"DROP TABLE IF EXISTS gi{GFile}, gn{GFile}, gs{GFile}, gc{GFile}, ge{GFile}, gy{GFile}, gt{GFile}", "gdisk01")
    End Sub
End Class

''' <summary>Objection and re-review (clsChunggu.OpResimsa_Load -> frmObjectionSinchung): add, print and cancel a request.</summary>
<Collection("db")>
Public Class ObjectionTests

    ''' <summary>
    ''' gubun 0 is the objection, stored in table op and shown on sheet 0; gubun 1 is the re-review,
    ''' stored in resimsa on sheet 1.
    ''' </summary>
    <Theory>
    <InlineData("0", "op", 0)>
    <InlineData("1", "resimsa", 1)>
    Public Sub OpResimsa_saves_prints_and_cancels_the_request(gubun As String, table As String, sheet As Integer)
        TableCreate(myCon, "", WSREC.DBDir, table)
        Using closer As New MessageCloser
            ' OpResimsa_Load opens frmObjectionSinchung, which is then taken from OpenForms.
            Call New clsChunggu().OpResimsa_Load(gubun)
            Application.DoEvents()
            Dim f = Application.OpenForms.OfType(Of frmObjectionSinchung)().Single()
            Dim spr = Ctl(Of FpSpread)(f, "Spr")
            ' The grid shows the sheet the form fills (the re-review's is sheet 1; the other is hidden).
            Dim s = spr.ActiveSheet
            Assert.Same(spr.Sheets(sheet), s)
            ' Header cells are found by tag, so the test does not depend on their row and column
            ' positions.
            Dim cell = Function(tag As String) s.GetCellFromTag(Nothing, tag)
            Dim num = cell("문서번호").Text
            ' The document number is eight digits, the form the next-number check below rebuilds
            ' with Format.
            Assert.Equal(8, num.Length)
            ' The request lines start two rows below the 순번 header; column 7 holds the amount as
            ' text with a thousands separator.
            Dim fill = Sub()
                           cell("접수번호").Value = "9900002"
                           Dim r = cell("순번").Row.Index + 2
                           s.Cells(r, 0).Value = 1
                           s.Cells(r, 1).Value = "00001"
                           s.Cells(r, 2).Value = "홍길동"
                           s.Cells(r, 5).Value = "외래"
                           s.Cells(r, 7).Value = "1,500"
                           s.Cells(r, 9).Value = "검사 필요성 인정 요청"
                           If table = "resimsa" Then s.Cells(r, 10).Value = "A1"
                           ' A non-numeric 순번 ends the request's lines.
                           If table = "op" Then s.Cells(r + 1, 0).Value = "-"
                       End Sub
            ' Filling happens before every save, since saving clears the sheet for the next
            ' request.
            fill()

            Ctl(Of DevComponents.DotNetBar.ButtonX)(f, "BtnSave").PerformClick()
            ' Both tables use the same op_ column names, so one query serves either case.
            Dim saved = My_SELECT(myCon, $"SELECT op_jupnum, op_milyun, op_suname, op_weibgu, op_kumak1, op_saup, op_yoyangno FROM {table} WHERE op_num = '{num}'", WSREC.DBDir)
            Assert.Equal(1, saved.Rows.Count)
            Assert.Equal("9900002", saved.Rows(0)("op_jupnum"))
            Assert.Equal("홍길동", saved.Rows(0)("op_suname"))
            Assert.Equal("01", saved.Rows(0)("op_saup"))
            ' op_saup and op_yoyangno come from the site data, not from anything the test typed.
            Assert.Equal("12345678", saved.Rows(0)("op_yoyangno"))
            ' After saving, a new request starts with the next number.
            Assert.Equal(Format(Val(num) + 1, "00000000"), cell("문서번호").Text)
            ' ... with the site's 명칭 and 기호 again (the re-review sheet's clear empties them).
            Assert.Equal({"테스트의원", "12345678"}, {cell("명칭").Text, cell("기호").Text})

            ' A save refused at a later line's non-numeric amount keeps the saved request as it was.
            If table = "op" Then
                ' Reloads the saved number and refills the form to try an overwrite that must
                ' fail.
                cell("문서번호").Value = num
                fill()
                Dim r = cell("순번").Row.Index + 2
                s.Cells(r, 2).Value = "김철수" : s.Cells(r + 1, 0).Value = 2 : s.Cells(r + 1, 7).Value = "abc" : s.Cells(r + 2, 0).Value = "-"
                Ctl(Of DevComponents.DotNetBar.ButtonX)(f, "BtnSave").PerformClick()
                Assert.Equal("홍길동", My_SELECT(myCon, $"SELECT op_suname FROM op WHERE op_num = '{num}'", WSREC.DBDir).Rows(0)(0))
            End If
            ' A blank 문서번호 is refused: nothing is saved under 00000000.
            My_EXECUTE(myCon, $"DELETE FROM {table} WHERE op_num = '00000000'", WSREC.DBDir)
            ' A blank number would otherwise be saved as 00000000, so that number is cleared first
            ' and checked empty after the save.
            cell("문서번호").Value = ""
            fill()
            Ctl(Of DevComponents.DotNetBar.ButtonX)(f, "BtnSave").PerformClick()
            Assert.Equal(0, My_SELECT(myCon, $"SELECT * FROM {table} WHERE op_num = '00000000'", WSREC.DBDir).Rows.Count)

            ' 출력 saves the request again and prints it (cspDrawPrint) with its text on the page.
            cell("문서번호").Value = num
            fill()
            ' The document number is the mark that picks out the right printed page.
            Dim page = PrintedText(Sub() Ctl(Of DevComponents.DotNetBar.ButtonX)(f, "BtnPrint").PerformClick(), num)
            Assert.Contains("9900002", page)
            Assert.Contains("홍길동", page)
            ' The re-review page prints the line's adjustment reason code (조정사유).
            If table = "resimsa" Then Assert.Contains("A1", page)

            ' The number is set again before deleting, since printing may reset the form.
            cell("문서번호").Value = num
            Ctl(Of DevComponents.DotNetBar.ButtonX)(f, "BtnDel").PerformClick()
            Assert.Equal(0, My_SELECT(myCon, $"SELECT * FROM {table} WHERE op_num = '{num}'", WSREC.DBDir).Rows.Count)
            f.Close()
        End Using
    End Sub

    ''' <summary>Runs a print and returns the text (pdftotext) of the new cups-pdf page under ~/PDF that holds mark.</summary>
    Private Shared Function PrintedText(print As Action, mark As String) As String
        ' The print output folder is the PDF directory under the user's home.
        Dim dir = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        ' An empty array when the folder does not exist yet, so the before/after comparison still
        ' works.
        Dim pdfs = Function() If(IO.Directory.Exists(dir), IO.Directory.GetFiles(dir, "*.pdf"), {})
        ' Snapshot taken before printing, so only files that appear afterwards are examined.
        Dim before = pdfs()
        print()
        ' CUPS prints asynchronously: wait for the page.
        For i = 1 To 60
            ' Up to 60 checks at 500 ms, about 30 seconds, before giving up.
            Threading.Thread.Sleep(500)
            For Each pdf In pdfs().Except(before)
                ' pdftotext writes to standard output when the target is -; the output is read as
                ' UTF-8 so Korean text survives.
                Dim p = Process.Start(New ProcessStartInfo("pdftotext", $"""{pdf}"" -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = System.Text.Encoding.UTF8})
                Dim found = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                ' Only a page containing the mark counts, so other new PDFs are ignored and
                ' checked again on later rounds.
                If found.Contains(mark) Then Return found
            Next
        Next
        ' On timeout an empty string is returned, so the caller's Contains assertions fail instead
        ' of throwing here.
        Return ""
    End Function
End Class

''' <summary>In-house dispensing report (clsChunggu.SelfSingoStart -> frmSelfSingo; frmSend writes the files).</summary>
<Collection("db")>
Public Class SelfSingoTests

    <Fact>
    Public Sub SelfSingo_saves_the_report_and_frmSend_writes_the_H070_files()
        ' This class has no constructor setting the culture, so the date fields are set to Korean
        ' format here.
        SimsaStatTests.KoreanCulture()
        My_EXECUTE(myCon, "DELETE FROM doctor WHERE doctor_code = 'D901'; INSERT INTO doctor (doctor_saup, doctor_code, doctor_name) VALUES ('01', 'D901', '김의사')", WSREC.DBDir)
        Using closer As New MessageCloser
            ' SelfSingoStart opens frmSelfSingo, which is then taken from OpenForms.
            Call New clsChunggu().SelfSingoStart()
            Application.DoEvents()
            Dim f = Application.OpenForms.OfType(Of frmSelfSingo)().Single()
            ' A report saved with its header alone keeps its number: the next report gets a new one.
            Dim first = Ctl(Of Control)(f, "TxtSinYmd").Text & Ctl(Of Control)(f, "TxtSInNum").Text
            Ctl(Of Control)(f, "TxtDamdang").Text = "이약사"
            ' The button is clicked through reflection because Ctl returns it as a plain Control.
            Ctl(Of Control)(f, "CmdSave").GetType().GetMethod("PerformClick").Invoke(Ctl(Of Control)(f, "CmdSave"), Nothing)
            ' The first save with header only must move the form to a new report number, read
            ' again from the two text boxes.
            Dim sinNum = Ctl(Of Control)(f, "TxtSinYmd").Text & Ctl(Of Control)(f, "TxtSInNum").Text
            Assert.NotEqual(first, sinNum)
            Ctl(Of Control)(f, "TxtDamdang").Text = "이약사"
            ' Adds the single row that put fills below; put always writes row 0, by column header.
            Ctl(Of Control)(f, "btnRowAdd").GetType().GetMethod("PerformClick").Invoke(Ctl(Of Control)(f, "btnRowAdd"), Nothing)
            Dim s = Ctl(Of FpSpread)(f, "sprUseYs").Sheets(0)
            Dim put = Sub(col As String, v As Object) s.Cells(0, s.Columns(col).Index).Value = v
            ' Combo-style cells take the full display text such as 1. 자체조제; the stored codes keep
            ' only the leading digit, as the later checks show.
            put("조제구분", "1. 자체조제") : put("형태", "2. 산제") : put("구분", "1. 의약품") : put("구입사업장기호", "1234567890")
            put("구입상호명", "한빛약품") : put("사용코드", "A01") : put("전산코드", "641100010") : put("약품명", "아스피린정")
            put("가격적용일", "20250301") : put("단위", "T") : put("사용분량", "2") : put("분량당단위", "T") : put("청구가", 120)

            ' The second save stores the header in h0701 and the line in h0702/h0703 under sinNum.
            Ctl(Of Control)(f, "CmdSave").GetType().GetMethod("PerformClick").Invoke(Ctl(Of Control)(f, "CmdSave"), Nothing)
            Assert.Equal(0, closer.Count)
            Dim h1 = My_SELECT(myCon, $"SELECT h0701_snum, h0701_damdangname, h0701_chonggunsu FROM h0701 WHERE h0701_sinnum = '{sinNum}'", WSREC.DBDir)
            Assert.Equal("H070", h1.Rows(0)("h0701_snum"))
            Assert.Equal("이약사", h1.Rows(0)("h0701_damdangname"))
            ' One reported line gives a total count of 1.
            Assert.Equal("1", h1.Rows(0)("h0701_chonggunsu").ToString())
            ' h0702 and h0703 are matched by report number and line number; the first line is
            ' numbered 001.
            Dim h2 = My_SELECT(myCon, $"SELECT h0702_julnum, h0702_jojegubun, h0702_pummyung, h0702_chymd, h0703_saupnum, h0703_sangho, h0703_ycode FROM h0702 JOIN h0703 ON h0703_sinnum = h0702_sinnum AND h0703_julnum = h0702_julnum WHERE h0702_sinnum = '{sinNum}'", WSREC.DBDir)
            Assert.Equal("001", h2.Rows(0)("h0702_julnum"))
            Assert.Equal("1", h2.Rows(0)("h0702_jojegubun"))
            Assert.Equal("아스피린정", h2.Rows(0)("h0702_pummyung"))
            Assert.Equal("20250301", h2.Rows(0)("h0702_chymd"))
            Assert.Equal("1234567890", h2.Rows(0)("h0703_saupnum"))
            Assert.Equal("641100010", h2.Rows(0)("h0703_ycode"))

            ' Send: load the report number and write the files with frmSend.
            Ctl(Of Control)(f, "TxtSinYmd").Text = Left(sinNum, 8)
            Ctl(Of Control)(f, "TxtSInNum").Text = Mid(sinNum, 9)
            ' CmdTr opens frmSend for the loaded report; btnMake writes the send files.
            Ctl(Of Control)(f, "CmdTr").GetType().GetMethod("PerformClick").Invoke(Ctl(Of Control)(f, "CmdTr"), Nothing)
            Application.DoEvents()
            Dim snd = Application.OpenForms.OfType(Of frmSend)().Single()
            Ctl(Of Control)(snd, "txtTitle").Text = "자체조제 신고"
            Ctl(Of Control)(snd, "btnMake").GetType().GetMethod("PerformClick").Invoke(Ctl(Of Control)(snd, "btnMake"), Nothing)
            ' The file H070.1 under HIRAEDI/SEND must start with the report number followed by
            ' H070, read in the Korean code page.
            Dim h070 = IO.Path.Combine(BasePath, "HIRAEDI", "SEND", "H070.1")
            Assert.True(IO.File.Exists(h070), h070)
            Assert.StartsWith(sinNum & "H070", IO.File.ReadAllText(h070, Text.Encoding.GetEncoding("ks_c_5601-1987")))
            snd.Close()
            f.Dispose()
        End Using
        ' Rows are removed by the values this test entered, since the report number is not fixed
        ' in advance.
        My_EXECUTE(myCon, "DELETE FROM h0701 WHERE h0701_damdangname = '이약사'; DELETE FROM h0702 WHERE h0702_pummyung = '아스피린정'; DELETE FROM h0703 WHERE h0703_sangho = '한빛약품'; DELETE FROM doctor WHERE doctor_code = 'D901'", WSREC.DBDir)
    End Sub

End Class
