' Loads and prints EDI review result sheets for the review round and receipt number held in the
' form's text boxes. PrintSection checks that both values are present. It then either runs every
' category loader in turn after one confirmation, or runs only the category picked in cmbJogun and
' asks again before printing. F060Print is called only when a loader returns True, using that
' category's sheet of sprF and its two-digit code. F0601Load fills lblYoyangKiho and lblSnum from
' the first matching f0601 row.
Imports System.Windows.Forms
Imports cspModCommon
Imports cspModCommon.modCommon
Imports MySql.Data.MySqlClient

Partial Public Class frmEDIBohoSimsaPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' PrintSection reads lblSChasu and lblJupsuNum as its keys, and F0601Load writes lblYoyangKiho
    ''' and lblSnum.
    ''' </summary>
    Public WithEvents lblYoyangKiho As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents lblSChasu As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents lblSnum As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents lblTYmd As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents lblJupsuNum As DevComponents.DotNetBar.Controls.TextBoxX

#Region "심사결과 전체인쇄" '#### 심사결과 전체인쇄####

    Private Sub chkAll_Click(sender As Object, e As EventArgs) Handles chkAll.Click
        ' In print-all mode the category choice is ignored, so the combo is disabled until chkAll
        ' is cleared.
        If chkAll.CheckState = CheckState.Checked Then
            cmbJogun.Enabled = False
        Else
            cmbJogun.Enabled = True
        End If
    End Sub

    Private Sub chkBul_Click(sender As Object, e As EventArgs) Handles chkBul.Click
        PrintSection()
    End Sub

    Private Sub cmbJogun_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbJogun.SelectedIndexChanged
        ' Selection changes only load and print once FormLoad is True, so changes made while it is
        ' False do nothing.
        If FormLoad = True Then
            PrintSection()
        End If
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        PrintSection()
    End Sub
    Private Sub PrintSection()
        Dim SChasu As String = Trim(lblSChasu.Text)
        Dim AcNumber As String = Trim(lblJupsuNum.Text)

        ' A blank round or receipt number stops here with a message, before any loader or print
        ' runs.
        If Trim(SChasu) = "" Or Trim(AcNumber) = "" Then
            Call Msg("심사결과를 조회후 작업하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Each load/print pair is independent: a category whose loader returns False is skipped
        ' and the remaining ones still print, all under this single confirmation.
        If chkAll.CheckState = CheckState.Checked Then     '### 전체인쇄
            If Msg("전체출력하시겠습니까", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
                Exit Sub
            End If
            If F0604Load(SChasu, AcNumber) Then F060Print(sprF.Sheets(2), "01")       'F0604Load--보호대상자
            If F0602Load(SChasu, AcNumber) Then F060Print(sprF.Sheets(0), "02")       'F0602Load--정신요양
            ' Codes 03, 04 and 05 share Sheets(1), so each of these loaders must run right before
            ' its own print, or the sheet would still hold the previous category's data.
            If F0603Load(SChasu, AcNumber) Then F060Print(sprF.Sheets(1), "03")       'F0603Load--방문요양
            If F0605Load(SChasu, AcNumber) Then F060Print(sprF.Sheets(1), "04")       'F0605Load--낮밤보호
            If F0606Load(SChasu, AcNumber) Then F060Print(sprF.Sheets(1), "05")       'F0606Load--단기시설
            If F0607Load(SChasu, AcNumber) Then F060Print(sprF.Sheets(3), "06")       'F0607Load--복지용구
            If F0608Load(SChasu, AcNumber) Then F060Print(sprF.Sheets(4), "07")       'F0608Load--주간보호
        Else
            chkBul.Visible = False
            ' The category is the first two characters of the combo text, e.g. "05..." selects
            ' F0606Load and sheet index 1. Text matching no case leaves isLoad False, so nothing
            ' prints.
            Dim jogun_GB As String = Microsoft.VisualBasic.Left(cmbJogun.Text, 2)
            Dim isLoad As Boolean
            Select Case Trim(jogun_GB)
                Case "01"
                    ' Each case activates the same sheet index that the matching print case below
                    ' passes to F060Print.
                    sprF.ActiveSheetIndex = 2
                    isLoad = F0604Load(SChasu, AcNumber)
                Case "02"
                    sprF.ActiveSheetIndex = 0
                    isLoad = F0602Load(SChasu, AcNumber)
                Case "03"
                    sprF.ActiveSheetIndex = 1
                    isLoad = F0603Load(SChasu, AcNumber)
                Case "04"
                    sprF.ActiveSheetIndex = 1
                    isLoad = F0605Load(SChasu, AcNumber)
                Case "05"
                    sprF.ActiveSheetIndex = 1
                    isLoad = F0606Load(SChasu, AcNumber)
                Case "06"
                    sprF.ActiveSheetIndex = 3
                    isLoad = F0607Load(SChasu, AcNumber)
                Case "07"
                    sprF.ActiveSheetIndex = 4
                    isLoad = F0608Load(SChasu, AcNumber)
            End Select

            If isLoad Then
                If Msg("출력하시겠습니까", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
                    Exit Sub
                Else
                    ' This mapping repeats the one above, so a change to a sheet index or code has
                    ' to be made in both Select blocks.
                    Select Case Trim(jogun_GB)
                        Case "01"
                            Call F060Print(sprF.Sheets(2), "01")
                        Case "02"
                            Call F060Print(sprF.Sheets(0), "02")
                        Case "03"
                            Call F060Print(sprF.Sheets(1), "03")
                        Case "04"
                            Call F060Print(sprF.Sheets(1), "04")
                        Case "05"
                            Call F060Print(sprF.Sheets(1), "05")
                        Case "06"
                            Call F060Print(sprF.Sheets(3), "06")
                        Case "07"
                            Call F060Print(sprF.Sheets(4), "07")
                    End Select
                End If
            End If

        End If
    End Sub

    Private Sub F0601Load(sChasu As String, acNumber As String)                '### EDI심사결과 F0601 로드(기본정보)
        Dim sql As String
        Dim dt As DataTable

        ' Both keys pass through MySqlHelper.EscapeString, and appending "" turns a Nothing value
        ' into an empty string first.
        sql = " SELECT f0601_snum, f0601_yoyangnum FROM f0601 "
        sql = sql & vbCrLf & " WHERE f0601_schasu = '" & MySqlHelper.EscapeString(sChasu & "") & "' "
        sql = sql & vbCrLf & " AND f0601_jupnum = '" & MySqlHelper.EscapeString(acNumber & "") & "' "
        dt = My_SELECT(myCon, sql, "")
        ' With no matching row the two text boxes keep their previous values. With several rows
        ' only the first is used.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        Else
            lblYoyangKiho.Text = Trim(dt.Rows(0).Item("f0601_yoyangnum") & "")
            lblSnum.Text = Trim(dt.Rows(0).Item("f0601_snum") & "")
        End If
        dt = Nothing
    End Sub
#End Region

End Class
