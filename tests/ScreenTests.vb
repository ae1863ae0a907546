Imports braneTec
Imports cspModCommon.modCommon
Imports Xunit

''' <summary>Each button of the main claims window opens its screen.</summary>
<Collection("db")>
Public Class ScreenTests

    <Theory>
    <InlineData("btnCheck", "frmCheck")>
    <InlineData("btnSimsa", "frmSimsa")>
    <InlineData("btnChungMyungdan", "frmChungMyungdan")>
    <InlineData("btnEDIReady", "frmEDIReady")>
    <InlineData("btnChungboPrint", "frmChungboPrint")>
    <InlineData("btnChungHyunHyang", "frmChungHyunHyang")>
    <InlineData("btnChungHyunHyangDetail", "frmChungHyunHyangDetail")>
    <InlineData("btnDataMove", "frmDataMove")>
    <InlineData("btnList", "frmList")>
    <InlineData("btnEDIBohun", "frmEDIBohun")>
    <InlineData("btnComwelAPI", "frmComwelAPI")>
    <InlineData("btnDocIlsu", "frmDocIlsu")>
    Public Sub Each_button_opens_its_screen(button As String, screen As String)
        ' Exceptions sent to Application.ThreadException are collected instead of ending the run.
        ' The handler is removed before the assertions, and the list must then be empty.
        Dim errors As New List(Of Exception)
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) errors.Add(e.Exception)
        AddHandler Application.ThreadException, onError
        Dim main As New frmChungGu
        Using New MessageCloser
            main.Show()
            Application.DoEvents()
            Ctl(Of CheckBox)(main, "optBohum").Checked = True
            ' The claim tables of these conditions exist, as if the check had run once.
            Dim deR As New modChunggu.DBEntri
            ' Jogun fills deR from the main window's choices and must return True.
            ' make_claim_tables then builds the tables it names in deR.dbGDbName and deR.dbGFile,
            ' so the screen finds them.
            Assert.True(main.Jogun(deR))
            My_EXECUTE(myCon, $"CALL make_claim_tables('{deR.dbGDbName}', '{deR.dbGFile}')", WSREC.DBDir)
            Ctl(Of Button)(main, button).PerformClick()
            Application.DoEvents()
            RemoveHandler Application.ThreadException, onError
            Assert.True(errors.Count = 0, String.Join(vbLf, errors))
            ' Screens are matched by type name. After the click and one DoEvents, the named screen
            ' must be open and visible.
            Dim opened = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = screen)
            Assert.NotNull(opened)
            Assert.True(opened.Visible)
            opened.Close()
        End Using
        main.Close()
    End Sub
End Class
