' Lists long-term-care patient assessment rows in a two-sheet spreadsheet, turns the submission
' sheet into a KS C 5601 encoded text file, and can pass that file to an external EDI sender. The
' first sheet holds rows already placed there, with each output line ready in column 14. The
' second sheet holds rows read from the ldrgerror table. A caller must run FormSetting first,
' because submission, printing and Excel export read back the labels and the sequence combo it
' fills. Submitting writes the file under BasePath\ltcdrg\<YYYYMM>, stamps the chosen sequence
' number into ldl_etc1 of each matching ltcdrglist row, and reloads the combo from the new highest
' number.
Imports System.IO
Imports System.Text
Imports cspModCommon
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread

Public Class frmEDILDRGSubmit
    Dim FormLoading As Boolean

    ''' <summary>
    ''' Only HIRAEDISend reads this, passing its dbBuseoID into the encrypted medlog file, so it
    ''' must be set before a submission that sends.
    ''' </summary>
    Public deR As modChunggu.DBEntri
    ''' <summary>
    ''' In-memory form of one ltcdrglist row, filled by LtcDRGRead. Array members are 1-based, so
    ''' element 0 is never written. They only exist after PatientListClear has run ReDim on them.
    ''' </summary>
    Private Structure PatientList
        Dim Saup As String
        Dim Yoyangkiho As String
        Dim Chart As String
        Dim Yuhyung As String
        Dim FIbymd As String
        Dim Ibymd As String
        Dim Startymd As String
        Dim Ymd As String
        Dim Suname As String
        Dim Sex As String
        Dim Nai As String
        Dim Jumin As String
        Dim Byungsil As String
        Dim Gubun As String
        Dim Stay As String
        Dim Career As String
        Dim bpHigh As Integer
        Dim bpLow As Integer
        Dim B1 As Integer
        Dim B2 As String
        Dim C1 As String
        Dim C2 As String
        Dim C3 As String
        Dim C4 As String
        Dim C5() As String
        Dim C6_a As String
        Dim C6_b1 As Integer
        Dim C6_b2 As String
        Dim D() As Integer
        Dim D11 As Integer
        Dim D12_a As Integer
        Dim D12_b As Integer
        Dim D12_c As Integer
        Dim E1 As Integer
        Dim E2 As Integer
        Dim E3() As Integer
        Dim F1() As Integer
        Dim F1_a1_a As String
        Dim F1_a1_b1 As Integer
        Dim F1_a1_b2 As Integer
        Dim F1_a2_a As String
        Dim F1_a2_b1 As Single
        Dim F1_a2_b2 As String
        Dim F2() As Integer
        Dim G1() As Integer
        Dim G2() As Integer
        Dim G3_a As Integer
        Dim G3_b As Integer
        Dim G4 As Integer
        Dim H1 As Integer
        Dim H21_a As Integer
        Dim H21_b1 As Single
        Dim H21_b2 As String
        Dim H22 As Integer
        Dim H3_a As Integer
        Dim H3_b As Integer
        Dim H4_a As String
        Dim H4_b As String
        Dim I1_a() As Integer
        Dim I1_b() As Integer
        Dim I2_a As Integer
        Dim I2_b As String
        Dim I3 As Integer
        Dim I4() As Integer
        Dim I4_b1 As Integer
        Dim I4_b2 As Integer
        Dim I5() As Integer
        Dim I5_d1 As Integer
        Dim I5_d2 As Integer
        Dim I5_e1 As Integer
        Dim I5_e2 As Integer
        Dim J1 As Integer
        Dim K1() As Integer
        Dim K2 As Integer
        Dim Tester As String
        Dim ysCode As String
        Dim Etc1 As String
        Dim Etc2 As String
        Dim Etc3 As String
        Dim Etc4 As String
        Dim Etc5 As String
        Dim Etc6 As String
        Dim Etc7 As String
        Dim Etc8 As String
        Dim Etc9 As String
        Dim Etc10 As String
    End Structure
    ' 레코드스트럭쳐
    Private Structure PatientListRecord
        ''' <summary>
        ''' All-string counterpart of PatientList. It adds a version field, two fillers and an
        ''' LDRGCode field, and holds the same 1-based array groups.
        ''' </summary>
        Dim Version As String
        Dim Yoyangkiho As String
        Dim Suname As String
        Dim Jumin As String
        Dim Ibymd As String
        Dim Startymd As String
        Dim Gubun As String
        Dim Ymd As String
        Dim Stay As String
        Dim Career As String
        Dim bpHigh As String
        Dim bpLow As String
        Dim B1 As String
        Dim B2 As String
        Dim C1 As String
        Dim C2 As String
        Dim C3 As String
        Dim C4 As String
        Dim C5() As String
        Dim C6_a As String
        Dim C6_b1 As String
        Dim C6_b2 As String
        Dim D() As String
        Dim D11 As String
        Dim D12_a As String
        Dim D12_b As String
        Dim D12_c As String
        Dim E1 As String
        Dim E2 As String
        Dim E3() As String
        Dim F1() As String
        Dim F1_a1_a As String
        Dim F1_a1_b1 As String
        Dim F1_a1_b2 As String
        Dim F1_a2_a As String
        Dim F1_a2_b1 As String
        Dim F1_a2_b2 As String
        Dim F2() As String
        Dim G1() As String
        Dim G2() As String
        Dim G3_a As String
        Dim G3_b As String
        Dim G4 As String
        Dim H1 As String
        Dim H21_a As String
        Dim H21_b1 As String
        Dim H21_b2 As String
        Dim H22 As String
        Dim H3_a As String
        Dim H3_b As String
        Dim H4_a As String
        Dim H4_b As String
        Dim I1_a() As String
        Dim I1_b() As String
        Dim I2_a As String
        Dim I2_b As String
        Dim I3 As String
        Dim I4() As String
        Dim I4_b1 As String
        Dim I4_b2 As String
        Dim I5() As String
        Dim I5_d1 As String
        Dim I5_d2 As String
        Dim I5_e1 As String
        Dim I5_e2 As String
        Dim J1 As String
        Dim K1() As String
        Dim K2 As String
        Dim Filler1 As String
        Dim LDRGCode As String
        Dim Filler2 As String
    End Structure

    ''' <summary>
    ''' Rebuilds the error table from scratch, so every earlier error row is lost. The five-column
    ''' primary key allows at most one error row per business unit, chart, type, admission date and
    ''' start date, so a second insert with the same key fails. Any exception is logged through
    ''' ErrLog2 and swallowed, so callers cannot tell whether the table exists.
    ''' </summary>
    Private Sub ErrorTableCreate()
        Try
            ' 에러 테이블 생성
            Dim SQL As String
            ' IF EXISTS lets the drop succeed on the first run, when there is no table yet.
            SQL = " DROP TABLE  if  exists test.ldrgerror "
            My_EXECUTE(myCon, SQL, WSREC.DBDir)
            SQL = " CREATE TABLE test.ldrgerror ( "
            SQL = SQL & " le_saup VARCHAR(2) NOT NULL, "
            SQL = SQL & " le_chart VARCHAR(8) NOT NULL, "
            SQL = SQL & " le_yuhyung VARCHAR(2) NOT NULL, "
            SQL = SQL & " le_ibymd VARCHAR(8) NOT NULL, "
            SQL = SQL & " le_startymd VARCHAR(8) NOT NULL, "
            SQL = SQL & " le_suname VARCHAR(8) DEFAULT ' ', "
            SQL = SQL & " le_jumin VARCHAR(13) DEFAULT ' ', "
            SQL = SQL & " le_byungsil VARCHAR(15) DEFAULT ' ', "
            SQL = SQL & " le_code VARCHAR(10) DEFAULT ' ', "
            SQL = SQL & " le_name VARCHAR(255) DEFAULT ' ', "
            SQL = SQL & " PRIMARY KEY ( le_saup, le_chart, le_yuhyung, le_ibymd, le_startymd )) "
            My_EXECUTE(myCon, SQL, WSREC.DBDir)

        Catch ex As Exception
            ErrLog2("임시테이블 생성 오류", False)
        End Try
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' Only the active sheet is checked and printed, so the button acts on whichever list the
        ' user is viewing.
        If sprIbList.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) < 0 Then Exit Sub
        Call SheetPrint()
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        If sprIbList.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) < 0 Then Exit Sub
        Call ExcelPrint()
    End Sub

    ''' <summary>
    ''' Builds a default file name from the list title, the business-unit label, the month and the
    ''' sequence text, then saves the active sheet with its custom column headers. Sheet index 1 is
    ''' treated as the error list and any other index as the submission list.
    ''' </summary>
    Private Sub ExcelPrint()
        Dim strFile As String = "", strName As String = ""
        Dim rptHeader As String = ""
        Dim rptYm As String = ""
        Dim rptTitle As String = ""
        Dim rptEnd As String = ""


        ' 엑셀로 저장
        Dim saveFileDialog1 As New SaveFileDialog

        Dim ActiveIndex As Integer = sprIbList.ActiveSheetIndex

        Try
            rptHeader = Trim(lblSaup.Text)
            rptTitle = If(ActiveIndex = 1, "환자평가표 에러 리스트", "환자평가표 제출 자료 리스트")
            ' The month label loses its dash, and its six digits are rendered as four digits plus
            ' 년 and two digits plus 월.
            rptYm = Format(Val(Replace(lblYm.Text, "-", "")), "0000년 00월")
            ' Only the first character of the combo text is used. The item "0  전체" becomes "0 전체",
            ' and an item such as 3 becomes "3 차수".
            rptEnd = Strings.Left(cmbIlyun.Text, 1)
            If Trim(rptEnd) = 0 Then
                rptEnd = "0 전체"
            Else
                rptEnd = rptEnd & " 차수"
            End If
            strName = rptTitle & "-" & rptHeader & "-" & rptYm & "-" & rptEnd

            With saveFileDialog1
                ' 엑셀 리스트 파일 제목.
                .FileName = strName & "."
                .Title = If(ActiveIndex = 1, "환자평가표 에러 리스트 저장", "환자평가표 제출자료 리스트 저장 ")

                ' 엑셀 리스트 저장
                .Filter = "(*.xls)|*.xls|All files (*.*)|*.*"
                .FilterIndex = 0
                .RestoreDirectory = True
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    strFile = .FileName

                    If strFile <> "" Then
                        ' 스프레드를 엑셀로 저장.
                        sprIbList.ActiveSheet.Protect = False
                        sprIbList.SaveExcel(strFile, FarPoint.Win.Spread.Model.IncludeHeaders.ColumnHeadersCustomOnly)
                        sprIbList.ActiveSheet.Protect = True
                    End If
                End If
            End With

            If UCase(Strings.Right(strFile, 4)) <> ".XLS" Then strFile = strFile & ".xls"
        Catch ex As Exception
            ' Any failure in naming, the dialog or saving lands here and returns before the
            ' completion message.
            Msg("엑셀 저장 중 오류가 발생하였습니다.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End Try
        Msg("저장이 완료되었습니다.", MessageBoxButtons.OK, 1, "")
    End Sub

    Private Sub SheetPrint()

        ' Spread header font codes: /fn sets the font name, /fz the size, /fb bold, /fi italic,
        ' /fu underline. Font1 is the larger underlined title font and Font2 the smaller body
        ' font.
        Dim Font1 As String = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
        Dim Font2 As String = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"
        Dim Line_First As String
        Dim Line_Three As String
        Dim rptSaup As String
        Dim rptHeader As String   '출력물 헤더항목  title
        Dim rptF2 As String
        Dim rptF3 As String
        Dim rptF5 As String
        Dim ActiveIndex As Integer = sprIbList.ActiveSheetIndex
        ' Unlike ExcelPrint, this tests for index 0, so any sheet other than the first is titled
        ' as the error list.
        Dim rptTitle As String = If(ActiveIndex = 0, "환자평가표 제출 자료 리스트", "환자평가표 에러 리스트")

        If Msg(rptTitle & "를 출력하시겠습니까?", MessageBoxButtons.YesNo, 0, "") = DialogResult.No Then Exit Sub


        rptSaup = Trim(lblSaup.Text)
        rptHeader = rptTitle
        rptF3 = Format(Date.Today, "yyyy-MM-dd")
        rptF2 = Format(Val(Replace(lblYm.Text, "-", "")), "0000년 00월")
        rptF5 = Strings.Left(cmbIlyun.Text, 1)
        ' Same first-character rule as ExcelPrint: 0 prints as the whole set, any other digit as
        ' that sequence.
        If Trim(rptF5) = 0 Then
            rptF5 = "0 전체"
        Else
            rptF5 = rptF5 & " 차수"
        End If

        With sprIbList.ActiveSheet.PrintInfo
            .Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
            .ShowBorder = True
            .ShowShadows = False
            .UseMax = True
            .PrintType = FarPoint.Win.Spread.PrintType.All
            .Margin.Left = 20
            .Margin.Right = 20
            .Margin.Top = 40
            .Margin.Bottom = 20
            Dim sr As New FarPoint.Win.Spread.SmartPrintRulesCollection
            ' 가로1 x 세로1000
            sr.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1, 0.3, 0.01))
            .SmartPrintRules = sr

            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True
            Line_First = Font1 & "/f1/c" & rptHeader & " /n /n"
            ' /l, /c and /r place text at left, centre and right, /n breaks the line, and /p and
            ' /pc print the page number and page count.
            Line_Three = "/f2/l" & Font2 & "사업자 : " & rptSaup & "    출력일자 : " & rptF3 & "/c" & Font2 & "해당년월 : " & rptF2 & "   일련번호 : " & rptF5 & "/r" & Font2 & "Page: /p///pc /n"
            .Header = Line_First & Line_Three
        End With

        ' Prints the sheet selected by ActiveIndex, the same sheet whose PrintInfo was just set.
        sprIbList.SafePrint(sprIbList, ActiveIndex)
    End Sub

    ''' <summary>
    ''' Applies the chosen printer name to every sheet, so both lists print to it. Cancelling the
    ''' dialog leaves the printer settings as they were.
    ''' </summary>
    Private Sub btnPrtSet_Click(sender As Object, e As EventArgs) Handles btnPrtSet.Click
        Dim pDialog As New PrintDialog
        If pDialog.ShowDialog() = DialogResult.OK Then
            For Each sh As FarPoint.Win.Spread.SheetView In sprIbList.Sheets
                sh.PrintInfo.Printer = pDialog.PrinterSettings.PrinterName
            Next
        End If
    End Sub

    ''' <summary>
    ''' btnSubmit_Click turns these off while the file is being built and turns them back on
    ''' afterwards.
    ''' </summary>
    Private Sub buttonEnabled(Enabled As Boolean)
        btnSubmit.Enabled = Enabled
        btnPrint.Enabled = Enabled
        btnExcel.Enabled = Enabled
        btnPrtSet.Enabled = Enabled
    End Sub

    ''' <summary>
    ''' True when any row that is not cancelled (ldl_dc not '1') has this business unit, a start
    ''' date in month Ym (YYYYMM, matched against the first six characters of ldl_startymd) and
    ''' ldl_etc1 equal to the sequence number. LIMIT 1 stops the query at the first hit.
    ''' </summary>
    Private Function ilyunExist(ByVal Saup As String, ByVal Ym As String, ByVal Ilyun As Integer) As Boolean
        Dim SQL As String
        SQL = " SELECT ldl_etc1 FROM ltcdrglist "
        SQL = SQL & vbCrLf & " WHERE ldl_saup = '" & SqlText(Saup) & "' "
        SQL = SQL & vbCrLf & " AND LEFT(ldl_startymd, 6) = '" & SqlText(Ym) & "' "
        SQL = SQL & vbCrLf & " AND ldl_etc1 = " & Ilyun & " "
        SQL = SQL & vbCrLf & " AND ldl_dc <> '1' "
        SQL = SQL & vbCrLf & " LIMIT 1 "

        If My_SELECT(myCon, SQL, WSREC.DBDir).Rows.Count = 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Nothing becomes an empty string. Other values go through MySqlHelper.EscapeString, so quotes
    ''' and backslashes are escaped before the value is placed inside the single-quoted literals
    ''' built in this form.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Checks the business unit, month, sequence and type taken from the labels that FormSetting
    ''' filled. It may locate the EDI directory, then builds the file, empties the submission sheet
    ''' and reloads the sequence combo.
    ''' </summary>
    Private Sub btnSubmit_Click(sender As Object, e As EventArgs) Handles btnSubmit.Click
        ' FormSetting writes the label as the business-unit code followed by " 사업자", so the first
        ' two characters are expected to be the numeric code.
        Dim Saup As String = Strings.Left(lblSaup.Text, 2)

        If Not IsNumeric(Saup) Then
            Msg("사업자를 선택하신후 작업하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Dim Ym As String = Replace(lblYm.Text, "-", "")
        ' Two characters are taken so that two-digit sequences survive. The item "0  전체" yields "0
        ' ", which still passes IsNumeric.
        Dim Ilyun As String = Strings.Left(cmbIlyun.Text, 2)

        If Not IsNumeric(Ilyun) Then
            Msg("일련번호 선택이 잘 못 되었습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' This is a string comparison after trimming. "0" sorts below "1" and is rejected, while
        ' values such as "1", "3" or "12" sort at or above it and pass.
        If Trim(Ilyun) < "1" Then
            Msg("일련번호가 1번이상인 경우만 제출할수 있습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' The type comes from the first character of lblYuhyung. Anything other than 1 or 2 is
        ' treated as 0, matching the "0 보험+의급" label.
        Dim tYuhyung As String = Strings.Left(lblYuhyung.Text, 1)

        Select Case Trim(tYuhyung)
            Case "1", "2"
            Case Else
                tYuhyung = "0"
        End Select

        ' Both folders must exist before LtcDRGMakingFile opens its StreamWriter there.
        MakeDir(Ym)
        ' The EDI send folder is only located for type 0 when WSREC.DDDir is "H", or for type 2.
        ' Here the prefix stays empty for type 0 and becomes "07" for type 2. A False from
        ' EDIDirSeek stops before any file is written or any row is stamped.
        If (Trim(tYuhyung) = "0" And UCase(WSREC.DDDir) = "H") Or Trim(tYuhyung) = "2" Then
            Dim FilePrefix As String = ""
            Select Case Trim(tYuhyung)
                Case "1"
                    FilePrefix = "08"
                Case "2"
                    FilePrefix = "07"
            End Select

            If modChunggu.EDIDirSeek(Ym, FilePrefix) = False Then Exit Sub
        End If

        buttonEnabled(False)
        ' CInt(CDec()) turns a padded string such as "3 " into the integer 3.
        LtcDRGMakingFile(Saup, Ym, CInt(CDec(Ilyun)), tYuhyung)
        ' The first sheet is emptied whatever LtcDRGMakingFile did, even after a cancel, so the
        ' list has to be reloaded before another submission.
        With sprIbList.Sheets.Item(0)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        ' 2017.03 제출후 일련변호콤보 재로드
        Call IlyunComboSet(Ym)

        buttonEnabled(True)

    End Sub

    ''' <summary>
    ''' Creates BasePath\ltcdrg and then its month subfolder, skipping any that already exist.
    ''' </summary>
    Private Sub MakeDir(ByVal Ym)
        Dim strDirectory As String = modCommon.BasePath & "\ltcdrg"
        Dim strRerceipt_Directory As String = BasePath & "\ltcdrg\" & Ym
        If Directory.Exists(strDirectory) = False Then
            Directory.CreateDirectory(strDirectory)
        End If
        If Directory.Exists(strRerceipt_Directory) = False Then
            Directory.CreateDirectory(strRerceipt_Directory)
        End If
    End Sub

    ''' <summary>
    ''' Writes column 14 of every submission row as one line of the output file. Each line is
    ''' written before its ltcdrglist row is stamped with the sequence number. For qualifying types
    ''' it then hands the file to HIRAEDISend.
    ''' </summary>
    Private Sub LtcDRGMakingFile(Saup As String, Ym As String, Ilyun As Integer, tYuhyung As String)
        Dim Ret As String
        Dim tchart As String
        Dim tRowYuhyung As String
        Dim tibymd As String
        Dim tstartymd As String
        Dim tLineData As String
        Dim Filename As String
        Dim file1 As StreamWriter
        Dim SQL As String
        Dim yoyangkiho As String

        Dim rCount As Integer = sprIbList.Sheets.Item(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
        ' An empty sheet returns silently, before the confirmation prompt.
        If rCount < 0 Then Exit Sub

        If Msg(Format(Val(Ym), "0000년 00월") & " 환자평가표 제출자료를 생성하시겠습니까?", MessageBoxButtons.OKCancel, 1, "") = DialogResult.Cancel Then Exit Sub

        ' Type 1 uses the business unit's SYoyangNo with a "0" appended. Every other type uses
        ' Yoyangno.
        yoyangkiho = If(tYuhyung = "1", WKSREC(Saup).SYoyangNo & "0", WKSREC(Saup).Yoyangno)

        If Trim(yoyangkiho) = "" Then
            Msg("요양기호가 없습니다.!!" & vbCrLf & "환경설정(사업자)을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Example: sequence 3 gives <code>_<YYYYMM>_03.CXX for type 2 and <code>_<YYYYMM>_03.L01
        ' otherwise. Format pads the sequence to two digits.
        Select Case Trim(tYuhyung)
            Case "2"
                Filename = yoyangkiho & "_" & Ym & "_" & Format(Val(Ilyun), "00") & ".CXX"
            Case Else
                Filename = yoyangkiho & "_" & Ym & "_" & Format(Val(Ilyun), "00") & ".L01"
        End Select

        Ret = BasePath & "\ltcdrg\" & Ym & "\" & Filename
        ' Append is False, so a repeat submission with the same sequence overwrites the earlier
        ' file. The Korean code page is used for the text.
        file1 = New StreamWriter(Ret, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        With sprIbList.Sheets(0)
            ' Rows run from 0 to the last row with data. Chart comes from column 0, type from 15,
            ' start date from 6 and admission date from 7, with the dashes removed from both dates
            ' to match the YYYYMMDD keys in ltcdrglist.
            For I As Integer = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                ' Lets the form repaint between rows during long lists.
                Application.DoEvents()
                tchart = Trim(.Cells.Item(I, 0).Value) '차트번호
                tRowYuhyung = Trim(.Cells(I, 15).Value) '유형
                tstartymd = Replace(.Cells(I, 6).Value, "-", "") '시작일자
                tibymd = Replace(.Cells(I, 7).Value, "-", "") '입원일자

                tLineData = .Cells(I, 14).Value
                file1.WriteLine(tLineData)

                ' Stamps the sequence into ldl_etc1 of the row matched by business unit, chart,
                ' type, admission date and start date. Cancelled rows (ldl_dc = '1') are never
                ' changed, so they stay out of later maxIlyun counts.
                SQL = " UPDATE ltcdrglist SET "
                SQL = SQL & " ldl_etc1 = '" & Ilyun & "' "
                SQL = SQL & " WHERE ldl_saup = '" & SqlText(Saup) & "' "
                SQL = SQL & " AND ldl_chart = '" & SqlText(tchart) & "' "
                SQL = SQL & " AND ldl_yuhyung = '" & SqlText(tRowYuhyung) & "' "
                SQL = SQL & " AND ldl_ibymd = '" & SqlText(tibymd) & "' "
                SQL = SQL & " AND ldl_startymd = '" & SqlText(tstartymd) & "' "
                SQL = SQL & " AND ldl_dc <> '1' "

                My_EXECUTE(myCon, SQL, WSREC.DBDir)
            Next I
        End With
        file1.Close()

        Msg("제출자료 생성이 완료되었습니다.!!", MessageBoxButtons.OK, 1, "")

        ' And binds tighter than Or, so the test reads as type 0 with DDDir "H", or type 2. Type 1
        ' is excluded explicitly. The send folder is cleared before the new file is copied into
        ' it.
        If Trim(tYuhyung) <> "1" AndAlso (Trim(tYuhyung) = "0" And UCase(WSREC.DDDir) = "H" Or Trim(tYuhyung) = "2") Then
            modChunggu.SamFileDelete(modChunggu.EDISendDir)
            HIRAEDISend(Saup, Ret, Filename, Ym, Ilyun, tYuhyung)
        End If
    End Sub
    ''' <summary>
    ''' Copies the file into the EDI send folder before asking the user. Answering No leaves the
    ''' copy in place but nothing is sent. After a Yes, it writes medlog.enc and launches the
    ''' external sender.
    ''' </summary>
    Private Sub HIRAEDISend(Saup As String, srcFile As String, ltcFile As String, Ym As String, Ilyun As Integer, tYuhyung As String)
        Dim dstFile As String
        dstFile = modChunggu.EDISendDir & "\" & ltcFile
        modChunggu.CopyStatus(srcFile, dstFile, "")

        If Msg(Format(Val(Ym), "0000년 00월") & " " & CStr(Ilyun) & " 차 환자평가표를 전송하시겠습니까?", MessageBoxButtons.YesNo, 0, "") = DialogResult.No Then Exit Sub

        Dim siteId As String
        Dim tYuhyung2 As String = Trim(tYuhyung)
        Select Case tYuhyung2
            ' Type 2 uses this fixed site ID. Other types use the first eight characters of the
            ' business unit's EdiAcceptID.
            Case "2" : siteId = "10100011"
            Case Else : siteId = Strings.Left(WKSREC(Saup).EdiAcceptID, 8)
        End Select

        Dim title As String = Format(Val(Ym), "0000년 00월") & " " & CStr(Ilyun) & "차 환자평가표"

        ' The title ends up as "<YYYY>년 <MM>월 <n>차 환자평가표", built from the same month formatting as
        ' the prompt.
        modChunggu.ENCFileMaking(modChunggu.EDISendDir & "medlog.enc", siteId, deR.dbBuseoID, title)

        Dim programPath = "c:\hira\ddmd\bin\"
        ' Dir returns an empty string when the folder is missing, and the send stops at that point
        ' after the file has already been copied.
        If Dir(programPath, vbDirectory) = "" Then
            Msg("심평원 청구프로그램을 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
            Return
        End If
        ' Shell starts the sender and returns immediately, without waiting for the transfer to
        ' finish.
        Shell(programPath & "examsnd.exe -update", vbNormalFocus)
    End Sub
    ''' <summary>
    ''' Writes three lines: the site ID, the literal NULL, and the title. The vbCrLf added to the
    ''' title plus WriteLine's own line break leave a blank line at the end. With no encoding given,
    ''' StreamWriter writes UTF-8.
    ''' </summary>
    Private Sub mediLogFileMaking(medlogFile As String, SiteID As String, Title As String)
        ' Medi-LOG 파일 생성
        ' medlog.enc
        Dim file1 As StreamWriter
        file1 = New StreamWriter(medlogFile, False)
        file1.WriteLine(SiteID)
        file1.WriteLine("NULL")
        file1.WriteLine(Title & vbCrLf)
        file1.Close()
    End Sub

    ''' <summary>
    ''' Entry point for callers. The label texts set here are parsed again later: the first two
    ''' characters of lblSaup give the business-unit code and the first character of lblYuhyung
    ''' gives the type. The sequence combo is then rebuilt for Ym.
    ''' </summary>
    Public Sub FormSetting(Saup As String, Ym As String, tYuhyung As String)

        lblSaup.Text = Saup + " 사업자"
        lblYm.Text = Ym

        Select Case Trim(tYuhyung)
            Case "1"
                lblYuhyung.Text = "1 산 재"
            Case "2"
                lblYuhyung.Text = "2 자 보"
            Case Else
                lblYuhyung.Text = "0 보험+의급"
        End Select
        Call IlyunComboSet(Ym)
    End Sub

    Private Sub frmEDILDRGSubmit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SpreadSetCursor(Me)
        stabSubmit.SelectedTabIndex = 0

    End Sub

    ''' <summary>
    ''' Item 0 is "0  전체" and items 1 to N are integers, so SelectedIndex N picks the next unused
    ''' number. Example: a highest stamped value of 2 makes maxIlyun 3, the items become "0  전체", 1,
    ''' 2, 3, and 3 is selected.
    ''' </summary>
    Private Sub IlyunComboSet(ByVal Ym As String)
        Dim maxIlyunCuont As Integer = maxIlyun(Ym)
        Dim LoopI As Integer

        With cmbIlyun
            .Items.Clear()
            .Items.Add("0  전체")
            For LoopI = 1 To maxIlyunCuont
                .Items.Add(LoopI)
            Next
            .SelectedIndex = maxIlyunCuont
        End With
    End Sub

    ''' <summary>
    ''' Returns the highest numeric ldl_etc1 stamped in month Ym, plus one. Only non-cancelled rows
    ''' count, and only values of at most five characters. The query does not filter by business
    ''' unit, so numbering is shared across units.
    ''' </summary>
    Private Function maxIlyun(Ym As String) As Integer
        Dim SQL As String
        Dim dT As System.Data.DataTable
        Dim nRow As System.Data.DataRow()

        ' IFNULL turns a month with no stamped rows into 0, so the function returns 1 for it.
        SQL = " SELECT IFNULL(MAX(CAST(ldl_etc1 as INTEGER)), 0) AS maxilyun FROM ltcdrglist "
        SQL = SQL & vbCrLf & " WHERE LEFT(ldl_startymd, 6) = '" & SqlText(Ym) & "' "
        SQL = SQL & vbCrLf & " AND LENGTH(ldl_etc1) <= 5 "
        SQL = SQL & vbCrLf & " AND ldl_dc <> '1' "

        dT = My_SELECT(myCon, SQL, WSREC.DBDir)

        If dT.Rows.Count = 0 Then
            Return 1
        Else
            nRow = dT.Select()
            ' DataRow column lookup ignores case, so "maxIlyun" finds the "maxilyun" alias.
            If IsNumeric(Trim(nRow(0).Item("maxIlyun") & "")) Then
                Return CInt(Val(Trim(nRow(0).Item("maxIlyun") & "")) + 1)
            Else
                Return 1
            End If
        End If
    End Function

    ''' <summary>
    ''' PatientListClear must run first, because the array members are only allocated there and
    ''' indexing a Nothing array throws. Numeric fields are assigned straight from the row, so a
    ''' NULL in any of those columns raises a cast error.
    ''' </summary>
    Private Sub LtcDRGRead(ByVal dR As DataRow, ByRef patList As PatientList)
        patList.Saup = Trim(dR("ldl_saup") & "")
        patList.Yoyangkiho = Trim(dR("ldl_yoyangkiho") & "")
        patList.Chart = Trim(dR("ldl_chart") & "")
        patList.Yuhyung = Trim(dR("ldl_yuhyung") & "")
        ' ldl_etc2 holds the first admission date. When it is blank, the regular admission date is
        ' used instead.
        patList.FIbymd = Trim(dR("ldl_etc2") & "")
        patList.Ibymd = Trim(dR("ldl_ibymd") & "")
        If Trim(patList.FIbymd) = "" Then patList.FIbymd = Trim(patList.Ibymd)

        patList.Ymd = Trim(dR("ldl_ymd") & "")
        patList.Startymd = Trim(dR("ldl_startymd") & "")
        patList.Suname = Trim(dR("ldl_suname") & "")
        patList.Sex = Trim(dR("ldl_sex") & "")
        patList.Nai = Trim(dR("ldl_nai") & "")
        ' The stored resident number is passed to DecryptValue together with the row's
        ' encryption-type column.
        patList.Jumin = DecryptValue(Trim(dR("ldljumin") & ""), Trim(dR("ldl_enctype") & ""))
        patList.Byungsil = Trim(dR("ldl_byungsil") & "")
        patList.Gubun = Trim(dR("ldl_gubun") & "")
        patList.Stay = Trim(dR("ldl_stay") & "")
        patList.Career = Trim(dR("ldl_career") & "")
        patList.bpHigh = dR("ldl_bphigh")
        patList.bpLow = dR("ldl_bplow")
        patList.B1 = dR("ldl_b1")
        patList.B2 = Trim(dR("ldl_b2") & "")
        patList.C1 = Trim(dR("ldl_c1") & "")
        patList.C2 = Trim(dR("ldl_c2") & "")
        patList.C3 = Trim(dR("ldl_c3") & "")
        patList.C4 = Trim(dR("ldl_c4") & "")
        patList.C5(1) = Trim(dR("ldl_c5_a") & "")
        patList.C5(2) = Trim(dR("ldl_c5_b") & "")
        patList.C5(3) = Trim(dR("ldl_c5_c") & "")
        patList.C5(4) = Trim(dR("ldl_c5_d") & "")
        patList.C5(5) = Trim(dR("ldl_c5_e") & "")
        patList.C5(6) = Trim(dR("ldl_c5_f") & "")
        patList.C5(7) = Trim(dR("ldl_c5_g") & "")
        patList.C5(8) = Trim(dR("ldl_c5_h") & "")
        patList.C5(9) = Trim(dR("ldl_c5_i") & "")
        patList.C5(10) = Trim(dR("ldl_c5_j") & "")
        patList.C5(11) = Trim(dR("ldl_c5_k") & "")
        patList.C5(12) = Trim(dR("ldl_c5_l") & "")
        patList.C5(13) = Trim(dR("ldl_c5_m") & "")
        patList.C5(14) = Trim(dR("ldl_c5_n") & "")
        patList.C6_a = Trim(dR("ldl_c6_a") & "")
        patList.C6_b1 = dR("ldl_c6_b1")
        patList.C6_b2 = Trim(dR("ldl_c6_b2") & "")
        patList.D(1) = dR("ldl_d1")
        patList.D(2) = dR("ldl_d2")
        patList.D(3) = dR("ldl_d3")
        patList.D(4) = dR("ldl_d4")
        patList.D(5) = dR("ldl_d5")
        patList.D(6) = dR("ldl_d6")
        patList.D(7) = dR("ldl_d7")
        patList.D(8) = dR("ldl_d8")
        patList.D(9) = dR("ldl_d9")
        patList.D(10) = dR("ldl_d10")
        patList.D11 = dR("ldl_d11")
        patList.D12_a = dR("ldl_d12_a")
        patList.D12_b = dR("ldl_d12_b")
        patList.D12_c = dR("ldl_d12_c")
        patList.E1 = dR("ldl_e1")
        patList.E2 = dR("ldl_e2")
        patList.E3(1) = dR("ldl_e3_a")
        patList.E3(2) = dR("ldl_e3_b")
        patList.E3(3) = dR("ldl_e3_c")
        patList.E3(4) = dR("ldl_e3_d")
        patList.E3(5) = dR("ldl_e3_e")
        patList.E3(6) = dR("ldl_e3_f")
        patList.E3(7) = dR("ldl_e3_g")
        patList.E3(8) = dR("ldl_e3_h")
        patList.F1(1) = dR("ldl_f1_a")
        patList.F1(2) = dR("ldl_f1_b")
        patList.F1(3) = dR("ldl_f1_c")
        patList.F1(4) = dR("ldl_f1_d")
        patList.F1(5) = dR("ldl_f1_e")
        patList.F1(6) = dR("ldl_f1_f")
        patList.F1(7) = dR("ldl_f1_g")
        patList.F1(8) = dR("ldl_f1_h")
        patList.F1(9) = dR("ldl_f1_i")
        patList.F1(10) = dR("ldl_f1_j")
        patList.F1(11) = dR("ldl_f1_k")
        patList.F1(12) = dR("ldl_f1_l")
        patList.F1(13) = dR("ldl_f1_m")
        patList.F1(14) = dR("ldl_f1_n")
        patList.F1(15) = dR("ldl_f1_o")
        patList.F1(16) = dR("ldl_f1_p")
        patList.F1(17) = dR("ldl_f1_q")
        patList.F1(18) = dR("ldl_f1_r")
        patList.F1(19) = dR("ldl_f1_s")
        patList.F1(20) = dR("ldl_f1_t")
        patList.F1(21) = dR("ldl_f1_u")
        patList.F1(22) = dR("ldl_f1_v")
        patList.F1(23) = dR("ldl_f1_w")
        patList.F1_a1_a = Trim(dR("ldl_f1_a1_a") & "")
        patList.F1_a1_b1 = dR("ldl_f1_a1_b1")
        patList.F1_a1_b2 = dR("ldl_f1_a1_b2")
        patList.F1_a2_a = Trim(dR("ldl_f1_a2_a") & "")
        patList.F1_a2_b1 = dR("ldl_f1_a2_b1")
        patList.F1_a2_b2 = Trim(CStr(dR("ldl_f1_a2_b2")))
        patList.F2(1) = dR("ldl_f2_a")
        patList.F2(2) = dR("ldl_f2_b")
        patList.F2(3) = dR("ldl_f2_c")
        patList.F2(4) = dR("ldl_f2_d")
        patList.F2(5) = dR("ldl_f2_e")
        patList.F2(6) = dR("ldl_f2_f")
        patList.F2(7) = dR("ldl_f2_g")
        patList.F2(8) = dR("ldl_f2_h")
        patList.G1(1) = dR("ldl_g1_a")
        patList.G1(2) = dR("ldl_g1_b")
        patList.G1(3) = dR("ldl_g1_c")
        patList.G1(4) = dR("ldl_g1_d")
        patList.G1(5) = dR("ldl_g1_e")
        patList.G2(1) = dR("ldl_g2_a")
        patList.G2(2) = dR("ldl_g2_b")
        patList.G2(3) = dR("ldl_g2_c")
        patList.G3_a = dR("ldl_g3_a")
        patList.G3_b = dR("ldl_g3_b")
        patList.G4 = dR("ldl_g4")
        patList.H1 = dR("ldl_h1")
        patList.H21_a = dR("ldl_h21_a")
        patList.H21_b1 = dR("ldl_h21_b1")
        patList.H21_b2 = Trim(dR("ldl_h21_b2") & "")
        patList.H22 = dR("ldl_h22")
        patList.H3_a = dR("ldl_h3_a")
        patList.H3_b = dR("ldl_h3_b")
        patList.H4_a = Trim(dR("ldl_h4_a") & "")
        patList.H4_b = Trim(dR("ldl_h4_b") & "")
        patList.I1_a(1) = dR("ldl_i1_a1")
        patList.I1_a(2) = dR("ldl_i1_a2")
        patList.I1_a(3) = dR("ldl_i1_a3")
        patList.I1_a(4) = dR("ldl_i1_a4")
        patList.I1_b(1) = dR("ldl_i1_b1")
        patList.I1_b(2) = dR("ldl_i1_b2")
        patList.I1_b(3) = dR("ldl_i1_b3")
        patList.I1_b(4) = dR("ldl_i1_b4")
        patList.I2_a = dR("ldl_i2_a")
        patList.I2_b = Trim(dR("ldl_i2_b") & "")
        patList.I3 = dR("ldl_i3")
        patList.I4(1) = dR("ldl_i4_a")
        patList.I4(2) = dR("ldl_i4_b")
        patList.I4(3) = dR("ldl_i4_c")
        patList.I4(4) = dR("ldl_i4_d")
        patList.I4(5) = dR("ldl_i4_e")
        patList.I4_b1 = dR("ldl_i4_b1")
        patList.I4_b2 = dR("ldl_i4_b2")
        patList.I5(1) = dR("ldl_i5_a")
        patList.I5(2) = dR("ldl_i5_b")
        patList.I5(3) = dR("ldl_i5_c")
        patList.I5(4) = dR("ldl_i5_d")
        patList.I5(5) = dR("ldl_i5_e")
        patList.I5(6) = dR("ldl_i5_f")
        patList.I5(7) = dR("ldl_i5_g")
        patList.I5_d1 = dR("ldl_i5_d1")
        patList.I5_d2 = dR("ldl_i5_d2")
        patList.I5_e1 = dR("ldl_i5_e1")
        patList.I5_e2 = dR("ldl_i5_e2")
        patList.J1 = dR("ldl_j1")
        patList.K1(1) = dR("ldl_k1_a")
        patList.K1(2) = dR("ldl_k1_b")
        patList.K1(3) = dR("ldl_k1_c")
        patList.K1(4) = dR("ldl_k1_d")
        patList.K1(5) = dR("ldl_k1_e")
        patList.K1(6) = dR("ldl_k1_f")
        patList.K1(7) = dR("ldl_k1_g")
        patList.K1(8) = dR("ldl_k1_h")
        patList.K1(9) = dR("ldl_k1_i")
        patList.K1(10) = dR("ldl_k1_j")
        patList.K1(11) = dR("ldl_k1_k")
        patList.K1(12) = dR("ldl_k1_l")
        patList.K2 = dR("ldl_k2")
        patList.Tester = Trim(dR("ldl_tester") & "")
        patList.Etc1 = Trim(dR("ldl_etc1") & "")
        patList.Etc2 = Trim(dR("ldl_etc2") & "")
        patList.Etc3 = Trim(dR("ldl_etc3") & "")
        patList.Etc4 = Trim(dR("ldl_etc4") & "")
        patList.Etc5 = Trim(dR("ldl_etc5") & "")
        patList.Etc6 = Trim(dR("ldl_etc6") & "")
        patList.Etc7 = Trim(dR("ldl_etc7") & "")
        patList.Etc8 = Trim(dR("ldl_etc8") & "")
        patList.Etc9 = Trim(dR("ldl_etc9") & "")
        patList.Etc10 = Trim(dR("ldl_etc10") & "")
    End Sub

    ''' <summary>
    ''' Resets every field and allocates each array with an upper bound equal to its item count,
    ''' since items are used from index 1 upward. Example: ReDim C5(14) gives 15 slots, with 1 to 14
    ''' filled. Calling this again discards the earlier arrays.
    ''' </summary>
    Private Sub PatientListClear(ByRef patList As PatientList)
        patList.Saup = ""
        patList.Yoyangkiho = ""
        patList.Chart = ""
        patList.Yuhyung = ""
        patList.FIbymd = ""
        patList.Ibymd = ""
        patList.Startymd = ""
        patList.Ymd = ""
        patList.Suname = ""
        patList.Sex = ""
        patList.Nai = ""
        patList.Jumin = ""
        patList.Byungsil = ""
        patList.Gubun = ""
        patList.Stay = ""
        patList.Career = ""
        patList.bpHigh = 0
        patList.bpLow = 0
        patList.B1 = 0
        patList.B2 = ""
        patList.C1 = ""
        patList.C2 = ""
        patList.C3 = ""
        patList.C4 = ""
        ReDim patList.C5(14)
        For I As Integer = 1 To 14
            patList.C5(I) = ""
        Next
        patList.C6_a = ""
        patList.C6_b1 = 0
        patList.C6_b2 = ""
        ReDim patList.D(10)
        For I As Integer = 1 To 10
            patList.D(I) = 0
        Next
        patList.D11 = 0
        patList.D12_a = 0
        patList.D12_b = 0
        patList.D12_c = 0
        patList.E1 = 0
        patList.E2 = 0
        ReDim patList.E3(8)
        For I As Integer = 1 To 8
            patList.E3(I) = 0
        Next
        ReDim patList.F1(23)
        For I As Integer = 1 To 23
            patList.F1(I) = 0
        Next
        patList.F1_a1_a = ""
        patList.F1_a1_b1 = 0
        patList.F1_a1_b2 = 0
        patList.F1_a2_a = ""
        patList.F1_a2_b1 = 0
        patList.F1_a2_b2 = ""
        ReDim patList.F2(8)
        For I As Integer = 1 To 8
            patList.F2(I) = 0
        Next
        ReDim patList.G1(5)
        For I As Integer = 1 To 5
            patList.G1(I) = 0
        Next
        ReDim patList.G2(3)
        For I As Integer = 1 To 3
            patList.G2(I) = 0
        Next
        patList.G3_a = 0
        patList.G3_b = 0
        patList.G4 = 0
        patList.H1 = 0
        patList.H21_a = 0
        patList.H21_b1 = 0
        patList.H21_b2 = ""
        patList.H22 = 0
        patList.H3_a = 0
        patList.H3_b = 0
        patList.H4_a = ""
        patList.H4_b = ""
        ReDim patList.I1_a(4)
        For I As Integer = 1 To 4
            patList.I1_a(I) = 0
        Next
        ReDim patList.I1_b(4)
        For I As Integer = 1 To 4
            patList.I1_b(I) = 0
        Next
        patList.I2_a = 0
        patList.I2_b = 0
        patList.I3 = 0
        ReDim patList.I4(5)
        For I As Integer = 1 To 5
            patList.I4(I) = 0
        Next
        patList.I4_b1 = 0
        patList.I4_b2 = 0
        ReDim patList.I5(7)
        For I As Integer = 1 To 7
            patList.I5(I) = 0
        Next
        patList.I5_d1 = 0
        patList.I5_d2 = 0
        patList.I5_e1 = 0
        patList.I5_e2 = 0
        patList.J1 = 0
        ReDim patList.K1(12)
        For I As Integer = 1 To 12
            patList.K1(I) = 0
        Next
        patList.K2 = 0
        patList.Tester = ""
        patList.ysCode = ""
        patList.Etc1 = ""
        patList.Etc2 = ""
        patList.Etc3 = ""
        patList.Etc4 = ""
        patList.Etc5 = ""
        patList.Etc6 = ""
        patList.Etc7 = ""
        patList.Etc8 = ""
        patList.Etc9 = ""
        patList.Etc10 = ""
    End Sub

    ''' <summary>
    ''' Scores each argument separately and sums the results: 0 gives 1, 1 gives 2, 2 gives 3, 3
    ''' gives 4, and any other value, including negatives, gives 5. Example: (0, 2, 3, 8) scores
    ''' 1+3+4+5 = 13. With no arguments the result is 0.
    ''' </summary>
    Public Function newADLGaesan(ByVal ParamArray D5_6_8_10() As Integer) As Integer
        Dim ADL As Integer = 0

        For Each V As Integer In D5_6_8_10
            Select Case V
                Case 0
                    ADL = ADL + 1
                Case 1
                    ADL = ADL + 2
                Case 2
                    ADL = ADL + 3
                Case 3
                    ADL = ADL + 4
                Case Else
                    ADL = ADL + 5
            End Select
        Next

        Return ADL
    End Function
    ''' <summary>
    ''' Returns jk_kormyung from the first yj row with this code, or "미등록" when there is none.
    ''' </summary>
    Private Function ysMyungSeek(ysCode As String) As String
        Dim SQL As String
        Dim dT As System.Data.DataTable

        SQL = " SELECT jk_kormyung FROM yj "
        SQL = SQL & " WHERE ys_code = '" & SqlText(ysCode) & "' "

        dT = My_SELECT(myCon, SQL, WSREC.DBDir)

        If dT.Rows.Count = 0 Then
            ysMyungSeek = "미등록"
        Else
            ysMyungSeek = Trim(dT.Select()(0).Item("jk_kormyung") & "")
        End If

        dT.Dispose()
        dT = Nothing
    End Function
    ''' <summary>
    ''' Looks up the latest jk row dated on or before Ymd and returns its jk_bodanga as-is when the
    ''' ys row has ys_etc4 = "1". Otherwise the amount goes through JumsuDangGaesan with the factor
    ''' from getJumdanga for category "04". The name from that same jk row is returned through
    ''' ysMyung.
    ''' </summary>
    Private Function ysDangaSeek(Saup As String, ysCode As String, ByVal Ymd As String, ByRef ysMyung As String) As Double

        Dim SQL As String
        Dim dT As System.Data.DataTable
        Dim syamt As Double = 0
        Dim Ret As Double
        Dim isGovYas As Boolean = False

        SQL = " SELECT * FROM ys "
        SQL = SQL & " WHERE ys_code = '" & SqlText(ysCode) & "' "

        ' This query passes an empty database argument, while the jk query below uses WSREC.DBDir.
        dT = My_SELECT(myCon, SQL, "")

        If dT.Rows.Count > 0 Then
            isGovYas = If(Trim(dT.Rows.Item(0).Item("ys_etc4") & "") = "1", True, False)
        End If

        dT = Nothing


        ysMyung = ""
        SQL = " SELECT jk_bodanga, jk_kormyung FROM jk "
        SQL = SQL & " WHERE jk_code = '" & SqlText(ysCode) & "' "
        ' This is a string comparison, so Ymd must use the same fixed-width date format as jk_ymd.
        ' The descending sort puts the latest applicable row first.
        SQL = SQL & " AND jk_ymd <= '" & SqlText(Ymd) & "' "
        SQL = SQL & " ORDER BY jk_ymd DESC "

        dT = My_SELECT(myCon, SQL, WSREC.DBDir)

        If dT.Rows.Count > 0 Then
            Dim tempRow As System.Data.DataRow() = dT.Select()

            ' A non-numeric or missing jk_bodanga leaves the amount at 0. With no matching row at
            ' all, ysMyung also stays empty.
            If IsNumeric(Trim(tempRow(0).Item("jk_bodanga") & "")) Then
                syamt = CDec(Trim(tempRow(0).Item("jk_bodanga") & ""))
            End If

            ysMyung = Trim(tempRow(0).Item("jk_kormyung") & "")
        End If

        dT = Nothing

        If isGovYas = True Then
            Return syamt
        Else
            Ret = clsCalcModule.getJumdanga(Saup, Ymd, "04", 0, False)

            ' cspCalculate.dll is loaded by reflection, and its JumsuDangGaesan receives the date,
            ' the base amount and the factor.
            Return DllReflection("cspCalculate.dll", "clsCalculate").JumsuDangGaesan(Ymd, syamt, Ret)
        End If

    End Function

    Private Sub btnError_Click(sender As Object, e As EventArgs) Handles btnError.Click
        Call ldrgErrorListLoad()
    End Sub

    ''' <summary>
    ''' Refills the second sheet from the ldrgerror table and switches to that sheet. It returns
    ''' False, leaving the sheet empty and the active sheet unchanged, when the table has no rows.
    ''' </summary>
    Private Function ldrgErrorListLoad() As Boolean
        Dim SQL As String
        Dim dT As System.Data.DataTable
        Dim i As Integer = -1

        With sprIbList.Sheets.Item(1)
            ' Rows are removed before loading, so a reload never mixes in entries from an earlier
            ' load.
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With

        SQL = " SELECT * FROM ldrgerror " & vbCrLf & "                ORDER BY le_chart ASC, le_yuhyung ASC, le_ibymd ASC, le_startymd ASC "

        ' This database argument matches the test schema that ErrorTableCreate builds the table
        ' in.
        dT = My_SELECT(myCon, SQL, "test")

        If dT.Rows.Count < 1 Then
            dT.Dispose()
            dT = Nothing
            Return False
        End If

        With sprIbList.Sheets.Item(1)
            .RowCount = dT.Rows.Count
            For Each dR As System.Data.DataRow In dT.Rows
                i = i + 1
                ' Cells are addressed by column name, so reordering the sheet's columns does not
                ' break the load, but renaming a column does.
                .Cells.Item(i, .Columns("차트번호").Index).Value = Trim(dR("le_chart") & "")
                .Cells.Item(i, .Columns("유형").Index).Value = CodeMyungSeek("유형", Trim(dR("le_yuhyung") & ""), False, "", False)
                .Cells.Item(i, .Columns("수진자").Index).Value = Trim(dR("le_suname") & "")
                ' Val drops non-digits, and eight-digit YYYYMMDD values are shown as YYYY-MM-DD.
                .Cells.Item(i, .Columns("입원일자").Index).Value = Format(Val(Trim(dR("le_ibymd") & "")), "0000-00-00")
                .Cells.Item(i, .Columns("시작일자").Index).Value = Format(Val(Trim(dR("le_startymd") & "")), "0000-00-00")
                .Cells.Item(i, .Columns("오류코드").Index).Value = Trim(dR("le_code") & "")
                .Cells.Item(i, .Columns("오류 명칭").Index).Value = Trim(dR("le_name") & "")
            Next dR
        End With
        dT.Dispose()
        dT = Nothing

        ' Making the error sheet active means the print and Excel buttons now act on, and are
        ' titled for, the error list.
        sprIbList.ActiveSheetIndex = 1

        Return True
    End Function
End Class
