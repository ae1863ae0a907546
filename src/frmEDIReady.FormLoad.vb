' Prepares the EDI preparation form and its claim-round (chasu) grid. The constructor keeps the
' parent claim form, and the Load handler sets the title, grid look, the extra-purpose button and
' the test checkbox. EDIReadyChasuListLoad fills the chasu grid from the parent form's
' ChasuListLoad(4). plTableAdd and licenseAddTest write license rows and a combined setup value
' through My_EXECUTE on myCon, passing text through SqlText.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.OleDb
Imports cspModCommon
Imports cspModComSpread
Imports cspChungGu.modChunggu

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    Public WithEvents sprMyungdan As FarPoint.Win.Spread.FpSpread
    Public WithEvents lblinfo As System.Windows.Forms.Label

    Sub New(ByVal frmChungGu As frmChungGu)
        ' 이 호출은 Windows 폼 디자이너에 필요합니다.
        InitializeComponent()
        ' Stored after InitializeComponent; EDIReadyChasuListLoad later asks this parent form for
        ' the chasu rows.
        _frmChungGu = frmChungGu
    End Sub
    Private Sub frmEDIReady_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call modComSpread.SpreadSetCursor(Me)

        btnPrevReady.Enabled = True

        lblTitle.Text = " EDI 준비작업(V" & Trim(WSREC.EdiDir) & ")"
        ' The hidden first column is still read by EDIReadyChasuListLoad to choose each row's
        ' colour.
        sprChasu.Sheets(0).Columns(0).Visible = False

        sprMyungdan.Sheets(0).GrayAreaBackColor = Color.White

        ButtonGonghySet()

        ' In test mode the checkbox appears already checked.
        If BaseListData.청구.테스트 Then
            chkTest.Visible = True
            chkTest.Checked = True
        End If
    End Sub

    Private Function SqlText(ByVal pValue As String) As String
        ' Doubles backslashes, then single quotes, so a value like O'Ne\il becomes O''Ne\\il
        ' inside a quoted literal.
        Return Replace(Replace(pValue, "\", "\\"), "'", "''")
    End Function

    Private Sub plTableAdd(ByVal pYH As String, ByVal pLocal As String, ByVal pGubun As String, ByVal pVersion As String, ByVal pLicense As String, ByVal pEtc1 As String, ByVal pEtc2 As String, ByVal pEtc3 As String)
        Dim strQuery As String

        ' REPLACE INTO overwrites any row with the same key instead of failing; all eight values
        ' are written as quoted text.
        strQuery = " REPLACE INTO programlicense "
        strQuery += vbLf & " ( pl_yh, pl_local, pl_gubun, pl_version, pl_license, pl_etc1, pl_etc2, pl_etc3 ) "
        strQuery += vbLf & " VALUES ( "
        strQuery += vbLf & " '" & SqlText(pYH) & "', '" & SqlText(pLocal) & "', '" & SqlText(pGubun) & "', '" & SqlText(pVersion) & "', '" & SqlText(pLicense) & "', '" & SqlText(pEtc1) & "', '" & SqlText(pEtc2) & "', '" & SqlText(pEtc3) & "' ) "

        Call My_EXECUTE(myCon, strQuery, WSREC.DBDir)
    End Sub

    Private Sub licenseAddTest()

        Call plTableAdd("0", "M", "N", "092", "C08TEMP20230830101700680000002", "", "", "")
        Call plTableAdd("0", "L", "N", "092", "B08TEMP20230830101700680000002", "", "", "")
        Call plTableAdd("0", "M", "T", "092", "C17TEMP20230830101700680000002", "", "", "")
        Call plTableAdd("0", "L", "T", "092", "B17TEMP20230830101700680000002", "", "", "")

        ' This is a string comparison, so "065" becomes "070" while "071" or higher is kept.
        If Trim(WSREC.Setup77) < "071" Then WSREC.Setup77 = "070"
        WSREC.Setup127 = "020"

        WSREC.EdiDir = "091"
        WSREC.Setup113 = "091,092,092,092,091,091"

        ' With Setup77 raised to "070", this gives "091,070,020,091,092,092,092,091,091".
        Dim Setup113 As String = WSREC.EdiDir & "," & WSREC.Setup77 & "," & WSREC.Setup127 & "," & WSREC.Setup113
        Dim SqlQuery As String

        SqlQuery = " UPDATE setup SET "
        SqlQuery += vbLf & " su_value = '" & SqlText(Setup113) & "' "
        SqlQuery += vbLf & " WHERE su_kwamok = '00' "
        SqlQuery += vbLf & " AND su_no = '028' "
        ' A row whose value already starts with "090" is left unchanged.
        SqlQuery += vbLf & " AND LEFT(su_value, 3) <> '090' "

        Call My_EXECUTE(myCon, SqlQuery, WSREC.DBDir)

    End Sub
    Private Sub ButtonGonghySet()

        ' The Y branch wins over the second check; Tag 2 or 5 records which role the button has
        ' taken.
        If deR.dbYh = "Y" Then
            cmdGh.Text = "공휴일 물리치료"
            cmdGh.Tag = 2
            cmdGh.Visible = True
            Exit Sub
        End If

        If WKSREC(deR.dbSaup).kSetup10 <> "M" And deR.dbWeibgu = "2" Then
            cmdGh.Text = "한의사 근무현황"
            cmdGh.Tag = 5
            cmdGh.Visible = True
            Exit Sub
        End If

        cmdGh.Visible = False

    End Sub

    Public Function EDIReadyChasuListLoad() As Boolean

        With sprChasu.ActiveSheet
            ' The grid is emptied first, so a False return leaves no rows from an earlier load.
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        Dim dt As DataTable

        dt = _frmChungGu.ChasuListLoad(4)

        If dt Is Nothing OrElse dt.Rows.Count <= 0 Then
            Return False
        Else
            With sprChasu
                .Sheets(0).DataSource = dt
                Dim c As New FarPoint.Win.Spread.CellType.CheckBoxCellType()
                .Sheets(0).Columns(0).CellType = c

                With sprChasu.Sheets(0)
                    ' Each data row whose first-column checkbox is True gets a pink background.
                    For i As Integer = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                        If .Cells(i, 0).Value = True Then
                            .Rows(i).BackColor = Color.FromArgb(252, 194, 252)
                        End If

                    Next
                End With

            End With
        End If


        Return True

    End Function

End Class
