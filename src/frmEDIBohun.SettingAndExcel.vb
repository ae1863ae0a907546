' Prepares the form's selection controls and exports the active spreadsheet sheet to an Excel
' file. firsetSetting fills the business combo, sets both date pickers to today, resets the chasu
' box and fills the week combo, then configures the spread for the selected business's Yoyangno.
' Each business-dependent step looks up WKSREC by the combo's selected value, and week selection
' is offered only when that entry's kSetup12 is "Y". The event handlers do nothing until
' formLoaded is set. Export takes its file path from the deR fields and calls directoryCheck
' before saving, so the target folder exists.
Option Strict Off
Option Explicit On

Imports FarPoint.Excel
Imports cspModCommon
Imports cspModComSpread

Partial Public Class frmEDIBohun
    Inherits DevComponents.DotNetBar.OfficeForm

    Public WithEvents cmbSaup As DevComponents.DotNetBar.Controls.ComboBoxEx
    Public WithEvents dtpMonth As System.Windows.Forms.DateTimePicker
    Public WithEvents optLDRGBoho As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optLDRGBohum As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optBoho As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optBohum As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optWe As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optIb As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents dtpYmd As System.Windows.Forms.DateTimePicker
    Public WithEvents optWDRGBoho As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optWDRGBohum As DevComponents.DotNetBar.Controls.CheckBoxX
    Public WithEvents optDRG As DevComponents.DotNetBar.Controls.CheckBoxX

    ''' <summary>
    ''' Resets every field of the record passed ByRef, so the caller's own variable is cleared. Text
    ''' fields become empty and numeric fields zero, but itJabo becomes the text "0".
    ''' </summary>
    Private Sub blRecordClear(ByRef blR As BohunListRecord)
        With blR
            .Week = ""
            .Saup = ""
            .Weibgu = ""
            .Chart = ""
            .Yuhyung = ""
            .ackGubun = ""
            .Inymd = ""
            .Dup = 0
            .Ilyun = 0
            .BohunNO = ""
            .Bohun = ""
            .Suname = ""
            .Jumin = ""
            .Kwamok = ""
            .kwaMyung = ""
            .skCode = ""
            .skMyung = ""
            .Ilsu = 0
            .Chong = 0
            .Chung = 0
            .Bon = 0
            .BohunKumak = 0
            .Ym = ""
            .Yoyangkiho = ""
            .jKumak = 0
            .jSayu = ""
            .jSayuName = ""
            .sSimsaKumak = 0
            .Kwangye = ""
            .Age = ""
            .Bigo = ""
            .ChugguNO = ""
            .sChasu = ""
            .mcNumber = ""
            .acNumber = ""
            .mIlyun = ""
            .Jinchal = ""
            .doctorName = ""
            .sChongKumak = 0
            .sChungKumak = 0
            .sBonKumak = 0
            .sbohunKumak = 0
            .Ibymd = ""
            .Chymd = ""
            .Teymd = ""
            .bonPer = 0
            .birthDay = ""
            .Bigup = 0
            .itJabo = "0"
            .Symd = ""
            .Eymd = ""
        End With
    End Sub
    Public Function firsetSetting() As Boolean
        Dim kwa As String
        Dim Ymd As String
        modComSpread.SpreadSetCursor(Me)

        Call modCommon.ComboSaupSet(cmbSaup)
        ' The selected business code is the key used for every WKSREC lookup below.
        kwa = cmbSaup.SelectedValue

        Ymd = Format(Date.Today, "yyyyMMdd")

        ' Val turns the eight-digit yyyyMMdd text into a number, and the "0000-00-00" pattern puts
        ' dashes between year, month and day. With Option Strict Off, that text is then converted
        ' to the picker's Date.
        dtpMonth.Value = Format(Val(Ymd), "0000-00-00")
        dtpYmd.Value = Format(Date.Today, "yyyy-MM-dd")

        txtChasu.Text = 0

        '//주간콤보
        Call modCommon.ComboBaseListSet(6, cmbWeek)
        ' The setting is compared in upper case, so "y" and "Y" both count. When it is set, the
        ' second week entry is selected and the combo keeps its enabled state. Otherwise the first
        ' entry is selected and the combo is locked.
        If modCommon.WKSREC(kwa).kSetup12.ToUpper = "Y" Then
            cmbWeek.SelectedIndex = 1
        Else
            cmbWeek.SelectedIndex = 0
            cmbWeek.Enabled = False
        End If
        Call spreadSet(modCommon.WKSREC(kwa).Yoyangno)
        firsetSetting = True
    End Function

    '//주수 및 기간 검색
    Private Sub WeekDateCheck()
        Dim kwa As String
        Dim Ymd As String
        Dim modUym As String

        kwa = cmbSaup.SelectedValue
        ' A non-numeric value means no valid business is selected, so no WKSREC lookup is
        ' attempted.
        If IsNumeric(kwa) = False Then
            Call modCommon.Msg("사업자구분을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            cmbSaup.Focus()
            Exit Sub
        End If
        ' The picker's date, as text with its dashes removed, is the month argument for WeekCheck.
        modUym = Replace(dtpMonth.Value, "-", "")

        If modCommon.WKSREC(kwa).kSetup12.ToUpper = "Y" Then
            Ymd = cmbWeek.SelectedValue
            ' The week check runs only for businesses set up for weekly handling.
            Call modCheck.WeekCheck(Ymd, modUym, "", "")
        End If
    End Sub

    Private Sub cmbSaup_Click(sender As System.Object, e As System.EventArgs) Handles cmbSaup.Click
        Dim kwa As String

        ' Skips the handler while the form is still loading, when filling the combo can raise
        ' events.
        If formLoaded = False Then Exit Sub
        kwa = cmbSaup.SelectedValue
        If IsNumeric(kwa) = False Then
            Call modCommon.Msg("사업자구분을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            cmbSaup.Focus()
            Exit Sub
        End If
        ' The week combo resets to its first entry in both branches. It is enabled only when the
        ' business uses weeks and optWe is checked.
        If modCommon.WKSREC(kwa).kSetup12.ToUpper = "Y" And optWe.CheckState = CheckState.Checked Then
            cmbWeek.SelectedIndex = 0
            cmbWeek.Enabled = True
        Else
            cmbWeek.SelectedIndex = 0
            cmbWeek.Enabled = False
        End If
    End Sub
    Private Sub cmbSaup_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbSaup.KeyDown
        Select Case e.KeyCode
            ' Down or Enter moves the user on to the month picker.
            Case Keys.Down, Keys.Enter
                dtpMonth.Focus()
        End Select
    End Sub
    Private Sub cmbSaup_Leave(sender As System.Object, e As System.EventArgs) Handles cmbSaup.Leave
        Dim kwa As String

        If formLoaded = False Then Exit Sub
        kwa = cmbSaup.SelectedValue
        ' Focus is sent back to the combo, so the user must correct an invalid code.
        If IsNumeric(kwa) = False Then
            Call modCommon.Msg("사업자코드를 잘못 입력하셨습니다.!!", MessageBoxButtons.OK, 1, "")
            cmbSaup.Focus()
            Exit Sub
        End If
    End Sub
    Private Sub cmbWeek_Click(sender As System.Object, e As System.EventArgs) Handles cmbWeek.Click
        If formLoaded = False Then Exit Sub
        Call WeekDateCheck()
    End Sub
    Private Sub cmdExcel_Click(sender As System.Object, e As System.EventArgs) Handles cmdExcel.Click
        Dim sFile As String
        Dim tmp As String
        Dim kwa As String
        Dim locationRec As Integer
        Dim xlsjucksung As FarPoint.Win.Spread.FpSpread
        Dim msgTitle As String

        locationRec = sprList.ActiveSheetIndex
        ' A result below zero means the active sheet has no data row, so there is nothing to
        ' export.
        If sprList.Sheets(locationRec).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) < 0 Then
            modCommon.Msg("출력할 데이터가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Sheets 2, 3 and 4 have their own titles. Every other index, including 0 and 1, uses the
        ' default list title.
        Select Case locationRec
            Case 2
                msgTitle = "보훈감면심사결과"
            Case 3
                msgTitle = "보훈국비대상자청구관리"
            Case 4
                msgTitle = "보훈감면대상자청구관리"
            Case Else
                msgTitle = "보훈감면환자리스트"
        End Select
        If modCommon.Msg(msgTitle & "를 엑셀로 저장하시겠습니까?", MessageBoxButtons.YesNo, 0, "") = DialogResult.No Then Exit Sub
        '//폴더 체크
        Call directoryCheck(deR.dbYm)
        '//파일명 및 경로체크
        sFile = modCommon.BasePath & "\bohunlist\" & deR.dbYm & "\" & msgTitle & modCommon.WKSREC(deR.dbSaup).Yoyangno & deR.dbSaup & deR.dbWeibgu & deR.dbChasu & ".xls"
        ' The file goes into a per-month folder, and its name joins the title, Yoyangno, business,
        ' Weibgu and Chasu. Any existing file with that name is deleted first.
        If Dir(sFile, FileAttribute.Normal) <> "" Then Kill(sFile)

        ' This is a reference to the same spread control, not a copy.
        xlsjucksung = sprList


        With xlsjucksung
            ' Protection on the first sheet is lifted while the workbook is saved and turned back
            ' on afterwards.
            .Sheets(0).Protect = False
            .SaveExcel(sFile, FarPoint.Win.Spread.Model.IncludeHeaders.ColumnHeadersCustomOnly)
            .Sheets(0).Protect = True
        End With

        modCommon.Msg(" 아래의 경로에 저장하였습니다.!!" & vbCrLf & vbCrLf & "경로:" & sFile, MessageBoxButtons.OK, 1, "")
    End Sub
    Private Sub directoryCheck(ByVal Ym As String)
        Dim tmpStr As String

        ' The same folder name as in the export path (case matters off Windows). Existing folders
        ' are left as they are.
        tmpStr = BasePath & "\bohunlist"
        If System.IO.Directory.Exists(tmpStr) = False Then System.IO.Directory.CreateDirectory(tmpStr)

        ' The month folder is created after its parent folder.
        tmpStr = BasePath & "\bohunlist\" & Ym
        If System.IO.Directory.Exists(tmpStr) = False Then System.IO.Directory.CreateDirectory(tmpStr)
    End Sub

End Class
