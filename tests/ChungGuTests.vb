Imports braneTec
Imports cspModCommon.modCommon
Imports Xunit

''' <summary>The start (clsChunggu) and the main claims window (frmChungGu): conditions, claim number.</summary>
<Collection("db")>
Public Class ChungGuTests

    Private Shared Function OpenMain() As frmChungGu
        Dim f As New frmChungGu
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Picks the conditions outpatient, health insurance, batch 1, November 2026.</summary>
    Private Shared Sub ChooseOutpatientBohum(f As frmChungGu)
        Ctl(Of ComboBox)(f, "cmbSaup").SelectedValue = "01"
        Ctl(Of DateTimePicker)(f, "dtpMonth").Value = New Date(2026, 11, 1)
        Ctl(Of CheckBox)(f, "optWe").Checked = True
        Ctl(Of CheckBox)(f, "optBohum").Checked = True
        Ctl(Of TextBox)(f, "txtChasu").Text = "1"
    End Sub

    <Fact>
    Public Sub ChungguStart_opens_the_main_window_and_logs_the_login()
        My_EXECUTE(myCon, "DROP TABLE IF EXISTS docilsu", WSREC.DBDir)
        Dim before = CInt(My_SELECT(myCon, "SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = DATABASE() AND table_name = 'loginlog'", WSREC.DBDir).Rows(0)(0))
        Dim usr = UserLoad("tester")

        Call New clsChunggu().ChungguStart("", usr)
        Application.DoEvents()

        Dim main = Application.OpenForms.OfType(Of frmChungGu)().FirstOrDefault()
        Assert.NotNull(main)
        Assert.True(TableExist(myCon, "", WSREC.DBDir, "docilsu", False))
        Assert.True(cUsrR.plogAuto > 0)
        Dim log = My_SELECT(myCon, "SELECT ll_id, ll_menu FROM loginlog WHERE ll_auto = " & cUsrR.plogAuto, WSREC.DBDir)
        Assert.Equal("tester", log.Rows(0)("ll_id").ToString())
        Assert.Equal("청구업무", log.Rows(0)("ll_menu").ToString())
        main.Close()
    End Sub

    <Fact>
    Public Sub Jogun_fills_the_conditions_that_a_screen_takes()
        My_EXECUTE(myCon, "CALL make_month_tables('jinryo01', '202611')", WSREC.DBDir)
        Dim f = OpenMain()
        Using New MessageCloser
            ChooseOutpatientBohum(f)
            Dim deR As New modChunggu.DBEntri
            Assert.True(f.Jogun(deR))
            Assert.Equal("01", deR.dbSaup)
            Assert.Equal("202611", deR.dbYm)
            Assert.Equal("2", deR.dbWeibgu)
            Assert.Equal("04", deR.dbYuhyung)
            Assert.Equal("eb1202611", deR.dbGFile)
            Assert.Equal("gdisk01", deR.dbGDbName)
            Assert.Equal("jinryo01", deR.dbJDbName)
            Assert.Equal("20261101", deR.dbSymd)
            Assert.Equal("20261130", deR.dbEymd)

            ' The check screen takes the main window's conditions when it reloads its list.
            Dim chk As New frmCheck(f)
            chk.listRefresh()
            Assert.Equal("202611", chk.deR.dbYm)
            Assert.Equal("eb1202611", chk.deR.dbGFile)
            Assert.Equal("진료일자", Ctl(Of FarPoint.Win.Spread.FpSpread)(chk, "sprChart").ActiveSheet.ColumnHeader.Cells(0, 4).Text)
            chk.Dispose()
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub Jogun_stops_when_the_conditions_are_incomplete()
        Dim f = OpenMain()
        Using closer As New MessageCloser
            ChooseOutpatientBohum(f)
            Ctl(Of TextBox)(f, "txtChasu").Text = "x"
            Dim deR As New modChunggu.DBEntri
            Assert.False(f.Jogun(deR))
            Ctl(Of TextBox)(f, "txtChasu").Text = "1"
            Ctl(Of CheckBox)(f, "optWe").Checked = False
            Ctl(Of CheckBox)(f, "optIb").Checked = False
            Assert.False(f.Jogun(deR))
            Assert.Equal(2, closer.Count)
            Assert.Null(deR.dbYm)
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub ChungNoRead_gives_the_next_claim_number_of_the_month()
        TableCreate(myCon, "", WSREC.DBDir, "chasu")
        My_EXECUTE(myCon, "DELETE FROM chasu WHERE chasu_ym IN ('202611', '202612')", WSREC.DBDir)
        Dim f = OpenMain()
        Ctl(Of DateTimePicker)(f, "dtpMonth").Value = New Date(2026, 11, 1)
        Assert.Equal("1", f.ChungNoRead())
        My_EXECUTE(myCon, "INSERT INTO chasu (chasu_ym, chasu_chungno) VALUES ('202611', 3), ('202611', 12), ('202612', 20)", WSREC.DBDir)
        Assert.Equal("13", f.ChungNoRead())
        My_EXECUTE(myCon, "DELETE FROM chasu WHERE chasu_ym IN ('202611', '202612')", WSREC.DBDir)
        f.Close()
    End Sub
End Class
