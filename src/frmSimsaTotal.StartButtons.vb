' Reloads the total view: reads the chosen business and date range, empties the temporary table
' and the sheet, refills through dataAdd, and displays by the mode in cmbJogun.
Imports cspCalculateStructure
Imports cspControls

Partial Public Class frmSimsaTotal
    Inherits DevComponents.DotNetBar.OfficeForm

    Public WithEvents dtpSymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Public WithEvents dtpEymd As DevComponents.Editors.DateTimeAdv.DateTimeInput

    Private Sub btnGraph_Click(sender As Object, e As EventArgs) Handles btnGraph.Click
    End Sub

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        Dim stSaupNo As String
        Dim stSYmd As String
        Dim stEYmd As String
        Dim stSQL As String

        stSaupNo = cmbSaup.SelectedValue
        ' Dashes are removed so the dates reach dataAdd as digit-only strings.
        stSYmd = Replace(dtpSymd.Text, "-", "")
        stEYmd = Replace(dtpEymd.Text, "-", "")

        Call TongChkGraphChecked(False)
        ' The button stays disabled until display finishes, and DoEvents lets it repaint before
        ' the work starts.
        Me.btnStart.Enabled = False
        System.Windows.Forms.Application.DoEvents()

        '임시화일이 있으면 지저준다
        Call TmpTableCreate()
        ' Clears the temporary table so results from an earlier run don't mix in.
        stSQL = " DELETE FROM " & stTable & " "
        Call cspModCommon.modCommon.My_EXECUTE(cspModCommon.modCommon.myCon, stSQL, "test")

        With sprList.Sheets(0)
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
            .RowCount = 0
        End With

        '자료를 추가한다.
        Call dataAdd(stSaupNo, stSYmd, stEYmd)

        ' Values other than "0", "1" or "2" leave the refilled data undisplayed.
        If cmbJogun.SelectedValue = "0" Then
            Call YuhyungDisplay()
        ElseIf cmbJogun.SelectedValue = "1" Then
            Call KwamokDisplay()
        ElseIf cmbJogun.SelectedValue = "2" Then
            Call MonthDisplay()
        End If

        Me.btnStart.Enabled = True
    End Sub
End Class
