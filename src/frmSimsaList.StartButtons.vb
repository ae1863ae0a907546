' Runs one search from the start button: it disables the button, reads the business and category
' selections and the date range, and clears all three sheets of sprList. It then creates the
' temporary tables, empties the three work tables, fills them with dataAdd and calls simsaDisplay,
' so the order of these calls matters.
Imports cspModCommon

Partial Public Class frmSimsaList
    Inherits DevComponents.DotNetBar.OfficeForm

    Public WithEvents dtpSymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Public WithEvents dtpEymd As DevComponents.Editors.DateTimeAdv.DateTimeInput

    Private Sub cmdGraph_Click()
    End Sub

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click

        TongChkGraphChecked(False)

        btnStart.Enabled = False
        ' DoEvents lets the form repaint the disabled button before the long work starts.
        Application.DoEvents()

        Dim strW As String
        Dim strW2 As String
        Dim strSaup As String = CStr(cmbSaup.SelectedValue)
        Dim strWeib As String

        ' Value "1" gives "P" and "2" gives "W"; any other value leaves strWeib unset.
        If cmbWeib.SelectedValue = "1" Then
            strWeib = "P"
        ElseIf cmbWeib.SelectedValue = "2" Then
            strWeib = "W"
        End If

        ' 기간설정
        Dim strStart1 As String
        Dim strEnd1 As String

        ' Dashes are removed, so yyyy-mm-dd text becomes yyyymmdd.
        strStart1 = Replace(dtpSymd.Text, "-", "")
        strEnd1 = Replace(dtpEymd.Text, "-", "")

        ' 스프레드 클리어
        If sprList.Sheets(0).RowCount > 0 Then sprList.Sheets(0).RemoveRows(0, sprList.Sheets(0).RowCount)
        If sprList.Sheets(1).RowCount > 0 Then sprList.Sheets(1).RemoveRows(0, sprList.Sheets(1).RowCount)
        If sprList.Sheets(2).RowCount > 0 Then sprList.Sheets(2).RemoveRows(0, sprList.Sheets(2).RowCount)

        '임시 테이블 생성
        TmpTableCreate()

        '테이블 초기화
        Dim strSQL As String
        strSQL = " DELETE FROM " & slTable & " "
        modCommon.My_EXECUTE(modCommon.myCon, strSQL, "test")
        strSQL = " DELETE FROM " & srTable & " "
        modCommon.My_EXECUTE(modCommon.myCon, strSQL, "test")
        strSQL = " DELETE FROM " & syTable & " "
        modCommon.My_EXECUTE(modCommon.myCon, strSQL, "test")

        '본표에서 추가
        dataAdd()

        Call simsaDisplay()

        btnStart.Enabled = True

    End Sub

End Class
