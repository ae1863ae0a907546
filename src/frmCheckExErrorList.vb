' Lists the error-exclusion records kept in the exerrorlist table in a Spread grid, where the user
' can print them and cancel selected exclusions. The start button runs listLoad, which calls
' exErrorListLoad to fill the active sheet one record per row. Each row's 차트번호 cell stores the
' record's Auto key in its Tag. The save button reads each checked row back through
' spreadToStructure, using that Tag, and passes it to modCheck.eelDeleteTable, then reloads the
' grid. Columns are always looked up by name, so the sheet must define every column named here.
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModComRecord.modSVTableRecord
Imports cspModComRecord.modEmptyRecord
Imports cspModComRecord.modJTableRecord
Imports cspModels.clsCheckData
Imports cspCalculateStructure
Imports cspControls
Imports cspModCommon
Imports cspModComSpread

Public Class frmCheckExErrorList

    Public deR As modChunggu.DBEntri
    ''' <summary>
    ''' Applies the shared spread cursor setup to this form and always reports success.
    ''' </summary>
    Public Function firstSetting() As Boolean
        Call modComSpread.SpreadSetCursor(Me)
        Return True
    End Function
    ''' <summary>
    ''' The load result is discarded, so an empty table leaves a cleared grid without any message.
    ''' </summary>
    Private Function listLoad() As Boolean
        exErrorListLoad()
        Return True
    End Function
    Private Function exErrorListLoad() As Boolean
        Dim exR As New modChunggu.exErrorListRecord
        Dim RecCount As Integer = 0
        Dim cwSheet As SheetView = sprExList.ActiveSheet
        Dim sql As String

        ' Clearing first means a reload, or a query that finds nothing, never leaves old rows
        ' showing.
        If cwSheet.RowCount > 0 Then
            cwSheet.RemoveRows(0, cwSheet.RowCount)
        End If
        cwSheet.RowCount = 0
        cwSheet = Nothing

        Try
            sql = " SELECT * FROM exerrorlist "
            ' Only rows whose eel_dc is not '1' are listed.
            sql = sql & " WHERE eel_dc <> '1' "
            Dim DT As DataTable = modCommon.My_SELECT(modCommon.myCon, sql, modCommon.WSREC.DBDir)

            ' Returning here, before RowCount is set, leaves the grid at zero rows.
            If DT.Rows.Count = 0 Then
                DT = Nothing
                Return False
            End If
            ' RecCount starts at -1 and is raised before each use, so the first record goes to row
            ' 0 and the last to RowCount - 1.
            RecCount = -1
            With sprExList.ActiveSheet
                .RowCount = DT.Rows.Count
                For Each dr As DataRow In DT.Rows
                    Application.DoEvents()
                    exR = modCheck.eelReadFromDr(dr)

                    RecCount += 1
                    ' This Tag is the only place the Auto key is kept, and spreadToStructure reads
                    ' it back when deleting.
                    .Cells(RecCount, .Columns("차트번호").Index).Tag = exR.Auto
                    .Cells(RecCount, .Columns("차트번호").Index).Value = exR.Chart
                    .Cells(RecCount, .Columns("유형").Index).Value = exR.Yuhyung
                    .Cells(RecCount, .Columns("수진자명").Index).Value = exR.Suname
                    .Cells(RecCount, .Columns("에러코드").Index).Value = exR.errorCode
                    .Cells(RecCount, .Columns("에러내용").Index).Value = exR.errorName
                    .Cells(RecCount, .Columns("약수가코드").Index).Value = exR.ysCode
                    .Cells(RecCount, .Columns("약수가명칭").Index).Value = exR.ysName
                    .Cells(RecCount, .Columns("사용자").Index).Value = exR.inUser
                    ' Val turns the stored digits into a number and the mask inserts the
                    ' separators, e.g. 12345678123456 becomes "1234-56-78 12:34:56".
                    .Cells(RecCount, .Columns("일시").Index).Value = Format(Val(exR.inDate), "0000-00-00 00:00:00")
                Next
            End With
            DT.Dispose()
            DT = Nothing
            Return True
        Catch cwEx As Exception
            ' Rows written before the failure stay in the grid.
            cspModCommon.modCommon.Msg("목록을 불러오지 못했습니다" & vbCrLf & cwEx.Message, MessageBoxButtons.OK, 1, "")
            Return False
        End Try
    End Function
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub frmCheckErrorList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub cmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click
        Call listLoad()
    End Sub


    ''' <summary>
    ''' For Weibgu "1" it copies the admission fields and sets Symd/Eymd to the Startymd–Endymd
    ''' range; otherwise both Symd and Eymd become the single day Ymd.
    ''' </summary>
    Private Function cclRecordSetting(etR As modChunggu.errorTableRecord) As clsCalculateStructure.checkSubjectListRecord
        Dim Rtn As New clsCalculateStructure.checkSubjectListRecord
        Rtn.Initialize()
        Rtn.Chart = etR.Chart
        Rtn.Suname = etR.Suname
        Rtn.Ymd = etR.Ymd
        Rtn.Weibgu = etR.Weibgu

        If Trim(Rtn.Weibgu) = "1" Then
            Rtn.Ibymd = etR.Ibymd  '차트 입원일자
            Rtn.Startymd = etR.Startymd  '입원일자
            Rtn.Endymd = etR.Endymd   '퇴원일자
            Rtn.Jabo = etR.Jabo
            Rtn.Kwamok = etR.Kwamok
            Rtn.itVcode = etR.itVcode
            Rtn.Symd = Rtn.Startymd
            Rtn.Eymd = Rtn.Endymd
        Else
            Rtn.Startymd = etR.Startymd   '접수일자
            Rtn.Endymd = etR.Endymd    '발행일자
            Rtn.Symd = etR.Ymd
            Rtn.Eymd = etR.Ymd
        End If
        Rtn.Yuhyung = etR.Yuhyung       '유형구분   ,1:입원    2.건보외래.   4.의료급여  5.기타  7.산재   8.공상  9.보험사
        ' Both flags start at "0" whatever the source record holds.
        Rtn.simsaEnd = "0"
        Rtn.checkEnd = "0"
        Rtn.Saup = etR.Saup
        Return Rtn
    End Function

    Private Sub cmdPrint_Click_1(sender As Object, e As EventArgs) Handles cmdPrint.Click
        ' These are Spread print-header codes: /fn font name, /fz size, /fb bold, /fu underline;
        ' /c, /l and /r align; /p and /pc give page number and page count; /n breaks the line.
        Dim LeftFont As String = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
        Dim ClsFont As String = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"
        Dim PrintTitle As String = "에러 제외 리스트"
        Dim cwYmd As String = Format(Date.Today, "yyyy-MM-dd")
        Dim ColHead As String = LeftFont & "/c" & LeftFont & "/f1" & PrintTitle & "/n/n"
        Dim that As String = ClsFont & "/l" & ClsFont & "/f2출력일자 : " & cwYmd & "/r" & ClsFont & "Page: /p///pc/n"

        With sprExList.ActiveSheet

            If .RowCount = 0 Then
                cspModCommon.modCommon.Msg("출력할 자료가 없습니다", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
            Dim SmartPrintRules As New SmartPrintRulesCollection
            ' The sheet is shrunk from full size down to as little as 40% in 1% steps until it
            ' fits one page wide; the 1000-page height allows long lists.
            SmartPrintRules.Add(New ScaleRule(ResetOption.All, 1.0F, 0.4F, 0.01F))
            .PrintInfo.SmartPrintRules = SmartPrintRules
            .PrintInfo.SmartPrintRules = SmartPrintRules


            .PrintInfo.SmartPrintPagesWide = 1
            .PrintInfo.SmartPrintPagesTall = 1000
            .PrintInfo.UseSmartPrint = True

            .PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
            .PrintInfo.ShowRowHeader = PrintHeader.Show
            .PrintInfo.ShowBorder = True
            .PrintInfo.ShowColor = True
            .PrintInfo.ShowShadows = False
            .PrintInfo.UseMax = True

            .PrintInfo.Margin.Left = 10
            .PrintInfo.Margin.Right = 10
            .PrintInfo.Margin.Top = 40
            .PrintInfo.Margin.Bottom = 10

            .PrintInfo.PrintType = FarPoint.Win.Spread.PrintType.All
            .PrintInfo.Header = ColHead & that
            sprExList.PrintSheet(0)
            Application.DoEvents()

        End With
    End Sub
    ''' <summary>
    ''' Auto goes through Val, so an empty Tag gives 0; the drug code, name and date columns are not
    ''' read and keep their Initialize values.
    ''' </summary>
    Private Function spreadToStructure(Row As Integer) As modChunggu.exErrorListRecord
        Dim Rtn As New modChunggu.exErrorListRecord
        Rtn.Initialize()
        With sprExList.ActiveSheet
            Rtn.Auto = Val(Trim(.Cells(Row, .Columns("차트번호").Index).Tag))
            Rtn.Chart = Trim(.Cells(Row, .Columns("차트번호").Index).Value)
            Rtn.Yuhyung = Trim(.Cells(Row, .Columns("유형").Index).Value)
            Rtn.Suname = Trim(.Cells(Row, .Columns("수진자명").Index).Value)
            Rtn.errorCode = Trim(.Cells(Row, .Columns("에러코드").Index).Value)
            Rtn.errorName = Trim(.Cells(Row, .Columns("에러내용").Index).Value)
            Rtn.inUser = Trim(.Cells(Row, .Columns("사용자").Index).Value)
        End With
        Return Rtn
    End Function
    '제외 취소
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        With sprExList.ActiveSheet
            ' Every row up to the last one holding data is checked, and any 제외취소 value other than
            ' False counts as selected.
            For i As Integer = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)

                If Not .Cells(i, .Columns("제외취소").Index).Value = False Then
                    ' The deletion is made under the logged-in user's ID.
                    modCheck.eelDeleteTable(spreadToStructure(i), modChunggu.cUsrR.ID)
                End If
            Next
        End With
        ' Reloading drops the cancelled rows from the grid.
        Call listLoad()

    End Sub
End Class
