' Loads the roster for the selected batch into the sprMyungdan sheets and handles the menu,
' double-click and search-box events on that roster and on sprMdsub. GumseakListLoad reads rows
' through _frmChungGu.DataRead into one DataTable, sorts it, and splits it by gi_okchk into an all
' sheet, a done sheet and a waiting sheet. Which sheet names, indexes and hidden column ranges are
' used depends on the NewMoni flag. The menu handlers build a GumData with GDataSet, change the
' record's status, then reload with GumseakListLoad("일련번호", -1) and reopen the active row by
' calling sprMyungdan_CellDoubleClick. The StopDetail flag, which that handler sets and clears,
' blocks a second detail load while one is running.
Imports cspModCommon.modCommon
Imports cspControls.modControls
Imports braneTec.modChunggu
Imports cspRefInterface
Imports FarPoint.Win.Spread
Imports cspDrawPrint
Imports FarPoint.Win.Spread.CellType
Imports System.Drawing
Imports cspModels.cspModels
Imports ComPublic.clsFtp
Imports cspControls
Imports cspModComSpread
Imports FarPoint.CalcEngine
Imports FarPoint.Win.Spread.Model
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports ComPublic.PelnodexSqlHelper
Imports ComPublic.SafeConvert
Imports ComPublic
Partial Public Class frmSimsa
   Inherits System.Windows.Forms.Form

   '명단리스트 로드- 국가 왼쪽 리스트
   Private Function GumseakListLoad(ByVal Gubun As String, Optional ByVal newSheetIndex As Integer = -1) As Boolean
      Dim dt As DataTable = Nothing
      Dim selectData As DataRow()
      Dim sort As String
      ' A column label saved by a header double-click in SortColumn overrides Gubun, so after the
      ' "수진자" header is clicked the list sorts by name and then by chart even when Gubun is
      ' "일련번호".
      Dim mainSort As String = If(SortColumn = "", Gubun, SortColumn)
      Dim isAll As Boolean = False
      ' A sheet tab click passes the clicked tab's index. Otherwise the active sheet decides
      ' whether the whole list is loaded.
      Dim myIndex As Integer = If(newSheetIndex >= 0, newSheetIndex, sprMyungdan.ActiveSheetIndex)

      ' isAll is True only when the target sheet's name matches the "전체" sheet's name, compared
      ' without regard to case.
      If UCase(sprMyungdan.Sheets("전체").SheetName) = UCase(sprMyungdan.Sheets(myIndex).SheetName) Then isAll = True

      ' The filter value comes from cmbListSearch only when its SelectedValue is above zero,
      ' otherwise an empty string is passed. A False result stops the load, and callers then skip
      ' their refresh.
      If Not _frmChungGu.DataRead(deR, dt, False, If(cmbListSearch.SelectedValue > 0, cmbListSearch.SelectedValue, ""), True, isAll) Then Return False

      ' 차트번호 and 수진자 are tested before NewMoni, so NewMoni only replaces 일련번호 or unknown labels
      ' with chart order. Example: Gubun "일련번호", SortColumn "" and NewMoni False give "gi_ilyun
      ' ASC, gi_chart ASC".
      If mainSort = "차트번호" Then
         sort = "gi_chart ASC"
      ElseIf mainSort = "수진자" Then
         sort = "gi_suname ASC, gi_chart ASC"
      ElseIf NewMoni Then
         sort = "gi_chart ASC"
      ElseIf mainSort = "일련번호" Then
         sort = "gi_ilyun ASC, gi_chart ASC "
      Else
         sort = "gi_chart ASC"
      End If
      ' An empty filter returns every row in sort order. dtAll is always built, unlike the two
      ' split tables below, which stay Nothing when no row matches.
      selectData = dt.Select("", sort)
      Dim dtAll As DataTable = selectData.CopyToDataTable()

      ' Done rows have gi_okchk equal to 1. The label shows the count with group separators, so
      ' 1234 displays as "1,234", and 0 displays as "0".
      selectData = dt.Select("gi_okchk=1", sort)
      Dim dtOK As DataTable = Nothing
      If selectData.Count > 0 Then dtOK = selectData.CopyToDataTable
      lblOKCnt.Text = Format(selectData.Count, "#,##0")

      selectData = Nothing
      ' Only rows with gi_okchk equal to 0 count as waiting. Rows with any other value, including
      ' null, appear only in the all table.
      selectData = dt.Select("gi_okchk=0", sort)
      Dim dtNonOK As DataTable = Nothing
      If selectData.Count > 0 Then dtNonOK = selectData.CopyToDataTable
      lblNonOkCnt.Text = Format(selectData.Count, "#,##0")

      ' Each sheet is cleared and set to zero rows before it is rebound, so rows from the previous
      ' batch do not remain under a shorter new list.
      If NewMoni Then
         With sprMyungdan
            .Sheets("대기").Columns(8, 11).Visible = False
            .Sheets("완료").Columns(8, 11).Visible = False
            .Sheets("전체").Columns(8, 11).Visible = False

            .Sheets("전체").ClearRange(0, 0, .Sheets("전체").RowCount, .Sheets("전체").ColumnCount, True)
            .Sheets("완료").ClearRange(0, 0, .Sheets("완료").RowCount, .Sheets("완료").ColumnCount, True)
            .Sheets("대기").ClearRange(0, 0, .Sheets("대기").RowCount, .Sheets("대기").ColumnCount, True)

            .Sheets("전체").RowCount = 0
            .Sheets("완료").RowCount = 0
            .Sheets("대기").RowCount = 0

            .Sheets("전체").DataSource = dtAll
            .Sheets("완료").DataSource = dtOK
            .Sheets("대기").DataSource = dtNonOK

         End With
      Else
         ' In this layout the sheets are 심사대기, 심사완료 and 전체, and columns 19 through 20 are hidden
         ' instead of 8 through 11.
         With sprMyungdan
            .Sheets("심사대기").ClearRange(0, 0, .Sheets("심사대기").RowCount, .Sheets("심사대기").ColumnCount, True)
            .Sheets("심사완료").ClearRange(0, 0, .Sheets("심사완료").RowCount, .Sheets("심사완료").ColumnCount, True)
            .Sheets("전체").ClearRange(0, 0, .Sheets("전체").RowCount, .Sheets("전체").ColumnCount, True)

            .Sheets("심사대기").RowCount = 0
            .Sheets("심사완료").RowCount = 0
            .Sheets("전체").RowCount = 0

            .Sheets("심사대기").Columns(19, 20).Visible = False
            .Sheets("심사완료").Columns(19, 20).Visible = False
            .Sheets("전체").Columns(19, 20).Visible = False

            .Sheets("전체").DataSource = dtAll
            ' The loop bound is taken from sheet index 7, which this loop treats as the 전체 sheet.
            ' Column 0 becomes a checkbox: a value of "1" turns into True and anything else turns
            ' into False.
            For ii As Integer = 0 To .Sheets(7).RowCount - 1
               Dim ctb As New CheckBoxCellType
               ctb.Picture.True = My.Resources.okCheck
               .Sheets("전체").Cells(ii, 0).CellType = ctb
               If .Sheets("전체").Cells(ii, 0).Value = "1" Then
                  .Sheets("전체").Cells(ii, 0).Value = True
               Else
                  .Sheets("전체").Cells(ii, 0).Value = False
               End If
            Next

            .Sheets("심사완료").DataSource = dtOK
            ' Sheet index 6 supplies the row count for 심사완료, in the same way as index 7 above.
            For ii As Integer = 0 To .Sheets(6).RowCount - 1
               Dim ctb As New CheckBoxCellType
               ctb.Picture.True = My.Resources.okCheck
               .Sheets("심사완료").Cells(ii, 0).CellType = ctb
               If .Sheets("심사완료").Cells(ii, 0).Value = "1" Then
                  .Sheets("심사완료").Cells(ii, 0).Value = True
               Else
                  .Sheets("심사완료").Cells(ii, 0).Value = False
               End If
            Next


            .Sheets("심사대기").DataSource = dtNonOK
            For ii As Integer = 0 To sprMyungdan.Sheets("심사대기").RowCount - 1
               Dim nonOKChk As New CheckBoxCellType
               nonOKChk.Picture.True = My.Resources.okCheck
               ' With no False picture set, waiting rows that are unchecked show an empty cell
               ' rather than a box.
               nonOKChk.Picture.False = Nothing
               .Sheets("심사대기").Cells(ii, 0).CellType = nonOKChk
               If .Sheets("심사대기").Cells(ii, 0).Value = "1" Then
                  .Sheets("심사대기").Cells(ii, 0).Value = True
               Else
                  .Sheets("심사대기").Cells(ii, 0).Value = False
               End If
            Next

         End With
         ' These calls run after binding because they color cells of rows that the data source has
         ' just filled.
         spreadResultColorSetting("전체")
         spreadResultColorSetting("심사완료")
         spreadResultColorSetting("심사대기")
         sprMdsub.Visible = False
      End If


      ' The extra split runs only when Setup74 is "Y" and dbGubun is "B" or "T", with both checks
      ' ignoring case. The "T" check also ignores surrounding spaces.
      If WSREC.Setup74.ToUpper = "Y" And (deR.dbGubun.ToUpper = "B" Or Trim(deR.dbGubun.ToUpper) = "T") Then

         selectData = Nothing
         ' gi_etc11 is compared as text. "" and "0" fall below '1', while "1", "10" and "2" are at
         ' or above it. Null values fall into neither table.
         selectData = dt.Select("gi_etc11 < '1'")
         Dim dtBuho As DataTable = Nothing
         If selectData.Count > 0 Then dtBuho = selectData.CopyToDataTable

         selectData = Nothing
         selectData = dt.Select("gi_etc11 >= '1'")
         Dim dtBuhoOk As DataTable = Nothing
         If selectData.Count > 0 Then dtBuhoOk = selectData.CopyToDataTable
         If NewMoni Then
            With sprMyungdan

               ' In this layout sheets 3 and 4 hold the two gi_etc11 groups. The non-NewMoni
               ' branch uses sheets 8 and 9 for the same purpose.
               .Sheets(3).Columns(8, 11).Visible = False
               .Sheets(4).Columns(8, 11).Visible = False

               .Sheets(3).Visible = True
               .Sheets(4).Visible = True

               .Sheets(3).DataSource = dtBuho
               .Sheets(4).DataSource = dtBuhoOk
               checkListColorSet(4)
            End With

         Else
            With sprMyungdan

               .Sheets(8).Columns(19, 20).Visible = False
               .Sheets(9).Columns(19, 20).Visible = False

               .Sheets(8).Visible = True
               .Sheets(9).Visible = True

               .Sheets(8).DataSource = dtBuho
               .Sheets(9).DataSource = dtBuhoOk

               checkListColorSet(9)
            End With

         End If

      Else
         ' When the condition is off, the sheet pair is hidden but keeps whatever it was last
         ' bound to.
         If NewMoni Then
            sprMyungdan.Sheets(3).Visible = False
            sprMyungdan.Sheets(4).Visible = False
         Else
            sprMyungdan.Sheets(8).Visible = False
            sprMyungdan.Sheets(9).Visible = False
         End If

      End If
      sprMyungdan.Refresh()

      GumseakListLoad = True
   End Function
   ''' <summary>
   ''' Colors column 0 from the row's 사유 cell, found by its column label, for every row up to the
   ''' last data row. A numeric reason such as "12" gives Salmon, a non-numeric one such as "A1"
   ''' gives LightSeaGreen, and blank cells are left unchanged.
   ''' </summary>
   Private Sub spreadResultColorSetting(sheetName As String)
      Dim strSayu As String
      With sprMyungdan.Sheets(sheetName)
         Dim lastRow As Integer = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
         For i As Integer = 0 To lastRow
            strSayu = Trim(.Cells(i, .Columns("사유").Index).Value)
            If Trim(strSayu) <> "" Then .Cells(i, 0).BackColor = If(IsNumeric(strSayu), System.Drawing.Color.Salmon, System.Drawing.Color.LightSeaGreen)
         Next
      End With
   End Sub
   ''' <summary>
   ''' Rows whose 점검구분 value is "3" get brown text from column 0 to the sheet's last data column.
   ''' Other rows keep their current color.
   ''' </summary>
   Private Sub checkListColorSet(ByVal Index As Integer)

      Dim gubun As String


      Dim Row As Integer = 0
      With sprMyungdan.Sheets(Index)
         Dim lastRow As Integer = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
         Row = 0
         Do While Row <= lastRow
            gubun = Trim(.Cells(Row, .Columns("점검구분").Index).Value)
            If gubun = "3" Then
               .Cells(Row, 0, Row, .GetLastNonEmptyColumn(NonEmptyItemFlag.Data)).ForeColor = System.Drawing.Color.Brown
            End If
            Row = Row + 1
         Loop
      End With
   End Sub
   ''' <summary>
   ''' Reads the active sprChasu row: the name from column 1, the first two characters of column 13,
   ''' and the first character of column 14. Nothing happens when the name is blank.
   ''' </summary>
   Private Sub mnuAddChunggu_Click(sender As Object, e As EventArgs) Handles mnuAddChunggu.Click
      Dim i As Integer = 0
      Dim chasuName As String = ""
      Dim Week As String = ""
      Dim yuhyung As String = ""
      Dim deX As New DBEntri

      Dim ss As FarPoint.Win.Spread.SheetView

      ss = sprChasu.ActiveSheet
      i = ss.ActiveRowIndex
      chasuName = ss.Cells(i, 1).Value
      If Trim(chasuName) <> "" Then

         yuhyung = Strings.Left(ss.Cells(i, 13).Value, 2)
         Week = Strings.Left(ss.Cells(i, 14).Value, 1)
         ss = Nothing

         ' Jogun fills deX with the current search conditions. A False result cancels before any
         ' table check or form is opened.
         If _frmChungGu.Jogun(deX) = False Then Exit Sub
         deX.dbChasu = chasuName
         deX.dbWeek = Week
         deX.dbYuhyung = yuhyung
         ' The table name is dbSde, dbGubun, dbChasu and dbYm joined in that order with no
         ' separator. gTableCheck receives it before the add form uses deX.
         deX.dbGFile = deX.dbSde & deX.dbGubun & deX.dbChasu & deX.dbYm


         gTableCheck(deX, deX.dbGFile)

         Dim frmA As New frmSimsaAdd
         frmA.deR = deX
         ' The add form opens without blocking this form, and only when its firstSetting accepts
         ' the three values.
         If frmA.firstSetting(chasuName, Week, yuhyung) Then
            frmA.Show()
         End If
      End If
   End Sub
   '명단처리
   Private Sub mnuExchange_Click(sender As Object, e As EventArgs) Handles mnuExchange.Click

      ' The row index is captured before the dialog so the same row can be reloaded into the
      ' detail view if the dialog reports a change.
      Dim i As Integer = sprMyungdan.ActiveSheet.ActiveRowIndex
      Dim gData As New GumData
      GDataSet(NewMoni, True, gData)


      Dim openForm As New frmChungExchange
      openForm.MainForm = Me
      openForm.deR = deR
      openForm.gData = gData
      If openForm.exchangeLoad Then
         openForm.exChanged = False
         ' The dialog opens at the mouse pointer, and exChanged is reset first so only changes
         ' made in this dialog trigger the reload.
         openForm.Location = New Point(MousePosition.X, MousePosition.Y)
         openForm.ShowDialog()
         If openForm.exChanged Then
            Me.sprMyungdan_CellDoubleClick(sprMyungdan, New CellClickEventArgs(Nothing, i, 0, 0, 0, MouseButtons.Left, False, False))
         End If
      End If
      openForm.Dispose()

   End Sub
   Private Sub mnuDon_Click(sender As Object, e As EventArgs) Handles mnuDon.Click, mnuDon1.Click
      Dim gData As New GumData
      ' Both the list menu and the sub-grid menu reach okClicked with data built by
      ' GDataSet(False, True).
      GDataSet(False, True, gData)

      okClicked(gData)
   End Sub

   Private Sub mnuDonCancel_Click(sender As Object, e As EventArgs) Handles mnuDonCancel.Click, mnuDonCancel1.Click
      Dim i As Integer
      Dim rowIndex1 As Integer
      With sprMyungdan.ActiveSheet
         ' A blank column 1 in the active row means no record is selected. In NewMoni mode the
         ' active sprMdsub row must also be checked.
         If .Cells(.ActiveRowIndex, 1).Value = "" Then Exit Sub
         i = .ActiveRowIndex
      End With
      If NewMoni Then
         With sprMdsub.Sheets(0)
            If .Cells(.ActiveRowIndex, 0).Value = False Then Exit Sub
            rowIndex1 = .ActiveRowIndex
         End With
      End If


      Dim gData As New GumData

      GDataSet(False, True, gData)
      ' ChkOk with "0" reverses the done state of the selected record.
      ChkOk(gData, "0", True)

      Dim bCheck As Boolean = False
      If NewMoni Then
         ' The row just cancelled is skipped. If any other sub row is still checked, the patient
         ' stays done, the screen is not cleared, and only the detail is redisplayed.
         For Row As Integer = 0 To sprMdsub.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            With sprMdsub.Sheets(0)
               If rowIndex1 <> Row Then
                  If .Cells(Row, 0).Value = True Then bCheck = True : Exit For
               End If
            End With
         Next
      End If

      If bCheck = False Then
         SimsaClear(1) '심사항목 클리어
         lblChart.Text = ""
         lblBirth.Text = ""
         lblJungno.Text = ""
         lblSuname.Text = ""
         lblGongsang.Text = ""

         If sprMdsub.Visible = True Then
            With sprMdsub.Sheets(0)
               .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            End With
         End If
         ' After a full cancel the list is reloaded. Processing stops if the reload fails or the
         ' active sheet has no data rows left.
         Dim Flag As Boolean = GumseakListLoad("일련번호", -1)
         If Flag = False Or sprMyungdan.ActiveSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) < 0 Then Exit Sub
      End If
      ' Reselects the original row index and replays a left double-click to refill the detail
      ' panes.
      sprMyungdan.ActiveSheet.SetActiveCell(i, 0)
      sprMyungdan_CellDoubleClick(sprMyungdan, New CellClickEventArgs(Nothing, i, 0, 0, 0, MouseButtons.Left, False, False))

   End Sub

   '지우기
   Private Sub mnuDelete_Click(sender As Object, e As EventArgs) Handles mnuDelete.Click, mnuDelete1.Click
      Dim gData As New GumData
      GDataSet(True, True, gData)
      ' The delete mode passed is "1" in NewMoni and "3" otherwise.
      If NewMoni Then
         DataDelete(gData, "1")
      Else
         DataDelete(gData, "3")
      End If
   End Sub

   '차트 기준 다운, 다운 취소, 삭제
   Private Sub mnuChartDon_Click(sender As Object, e As EventArgs) Handles mnuChartDon.Click
      Dim chartData As New GumData
      Dim i As Integer

      GDataSet(True, True, chartData)

      ' The sender's name is read at run time. Only a sender named mnuChartDon runs with an empty
      ' date; any other sender passes the form-level gData.Ymd.
      If sender.name.ToString.ToUpper = "mnuChartDon".ToUpper Then
         SimsaEndUpdate_Gi("1", "")
         SimsaEndUpdate(chartData, "0", 1, "", False)
      Else
         SimsaEndUpdate_Gi("1", If(gData.Ymd = "", "", gData.Ymd))
         SimsaEndUpdate(chartData, "0", 1, If(gData.Ymd = "", "", gData.Ymd), False)
      End If

      i = sprMyungdan.ActiveSheet.ActiveRowIndex
      sprMyungdan.ActiveSheet.SetActiveCell(i, 0)
      ' The row is scrolled to the top before the reload so the user's position is kept across the
      ' refresh.
      sprMyungdan.SetViewportTopRow(0, i)

      SimsaClear("")
      Dim Flag As Boolean = GumseakListLoad("일련번호", -1)
      If Flag = False Or sprMyungdan.ActiveSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data) < 0 Then Exit Sub
      Call sprMyungdan_CellDoubleClick(sprMyungdan, New CellClickEventArgs(Nothing, i, 0, 0, 0, MouseButtons.Left, False, False))

      With sprMyungdan.ActiveSheet
         ' If the reload made the list shorter, the highlight moves to the last data row. Example:
         ' i = 10 with 8 rows left highlights row 7.
         If i > .GetLastNonEmptyRow(NonEmptyItemFlag.Data) Then
            i = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
         End If

         .Cells(i, 0, i, .ColumnCount - 1).BackColor = Color.FromArgb(252, 223, 178)
      End With
      sprMyungdan.Refresh()

   End Sub
   Private Sub mnuChartDel_Click(sender As Object, e As EventArgs) Handles mnuChartDel.Click
      ' The form-level gData is passed as it stands; GDataSet is not called in this handler.
      DataDelete(gData, "2")
   End Sub
   Private Sub sprMdsub_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprMdsub.CellClick
      ' A right-click on header column 3 shows the txtSilyun search box. A right-click on a cell
      ' enables either the cancel item (okchk "1") or the done, delete and exchange items (any
      ' other value).
      If e.Button = MouseButtons.Right Then
         If e.ColumnHeader Then
            Select Case e.Column
               Case 3 '실유형
                  txtSilyun.Visible = True
            End Select
         Else
            With sprMdsub.ActiveSheet
               Dim okChk As String = Trim(CellX(sprMdsub.ActiveSheet, .ActiveRowIndex, "okchk").Value)
               mnuDon1.Enabled = Trim(okChk) <> "1"
               mnuDonCancel1.Enabled = Trim(okChk) = "1"
               mnuDelete1.Enabled = Trim(okChk) <> "1"
               mnuExchange.Enabled = Trim(okChk) <> "1"
            End With
         End If
      End If
   End Sub

   Private Sub sprMdsub_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprMdsub.CellDoubleClick
      If e.ColumnHeader Or e.RowHeader Then Exit Sub
      ' Header cells and rows with a blank column 1 are ignored, so empty grid area never clears
      ' the detail.
      If sprMdsub.Sheets(0).Cells(e.Row, 1).Text = "" Then Exit Sub
      SimsaClear("3") '심사항목 클리어

      GaumseakDetailDisplay_2(e.Row, False)
   End Sub
   '명단리스트 더블 클릭
   Private Sub sprMyungdan_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprMyungdan.CellDoubleClick
      ' A right-click releases the StopDetail guard. Every other path below that sets StopDetail
      ' also clears it before leaving.
      If e.Button = MouseButtons.Right Then StopDetail = False : Exit Sub
      If StopDetail Then
         MsgBox("처방정보 로드 중입니다.")
         Exit Sub
      End If
      StopDetail = True

      ' Sorting only changes the view. The saved label affects the next GumseakListLoad only when
      ' it is 차트번호, 수진자 or 일련번호.
      If e.ColumnHeader Then '헤더부분 클릭하면 정렬
         sprMyungdan.ActiveSheet.SortRows(e.Column, True, False)
         SortColumn = sprMyungdan.ActiveSheet.Columns(e.Column).Label
      Else
         Dim f As Integer = sprMyungdan.ActiveSheetIndex
         Dim g As Integer
         If e.RowHeader Or e.ColumnHeader Then StopDetail = False : Exit Sub
         ' A row past the end is clamped to the last row. Example: RowCount 5 and e.Row 7 give g =
         ' 4. An empty sheet exits.
         If e.Row > sprMyungdan.ActiveSheet.RowCount - 1 Then
            g = sprMyungdan.ActiveSheet.RowCount - 1
            If g < 0 Then StopDetail = False : Exit Sub
         Else
            g = e.Row
         End If
         If sprMyungdan.ActiveSheet.Cells(g, e.Column).Text = "" Then StopDetail = False : Exit Sub

         SimsaClear("1") '심사항목 클리어
         sprMyungdan.ActiveSheet.ActiveRowIndex = g
         ' Sheet indexes 0 through 4 go to GaumseakDetailDisplay_1, and 5 through 9 go to
         ' GaumseakDetailDisplay_2 when column 1 is filled. Any other index shows nothing.
         If f = 0 Or f = 1 Or f = 2 Or f = 3 Or f = 4 Then '본인부담 있는 명단
            GaumseakDetailDisplay_1(f, g)
         ElseIf f = 5 Or f = 6 Or f = 7 Or f = 8 Or f = 9 Then
            If sprMyungdan.ActiveSheet.Cells(g, 1).Text = "" Then StopDetail = False : Exit Sub
            GaumseakDetailDisplay_2(g, True)
         End If
      End If
      StopDetail = False
   End Sub
   '명단 탭(전체,완료,대기) 클릭시 리로드
   Private Sub sprMyungdan_SheetTabClick(sender As Object, e As SheetTabClickEventArgs) Handles sprMyungdan.SheetTabClick
      ' A reload needs a batch chosen from the search list first, otherwise deR would not identify
      ' a roster.
      If deR.dbChasu = "" Or chasuClicked = False Then
         Msg("상단의 검색리스트에서 차수를 선택하세요!", MessageBoxButtons.OK, 1, "")
         Exit Sub
      End If
      ' The clicked tab index is passed so isAll reflects the new tab. After a successful load,
      ' the sub grid and detail panes are emptied.
      Dim Flag As Boolean = GumseakListLoad("일련번호", e.SheetTabIndex)
      If Flag = False Then
         Return
      Else
         If sprMdsub.Visible = True Then
            With sprMdsub.Sheets(0)
               .ClearRange(0, 0, .RowCount, .ColumnCount, True)
               .RowCount = 0
            End With
         End If
         SimsaClear("")
      End If

   End Sub
   Private Sub txtSchart_Enter(sender As Object, e As EventArgs) Handles txtSchart.Enter
      ' Selecting the whole text lets a new chart number replace the old one, and the IME is set
      ' to alphanumeric input.
      txtSchart.SelectionStart = 0
      txtSchart.SelectionLength = txtSchart.Text.Length
      txtSchart.ImeMode = ImeMode.Alpha
   End Sub
   Private Sub txtSchart_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSchart.KeyDown
      Dim fidText As String
      Select Case e.KeyCode
         Case Keys.Enter
            fidText = Trim(txtSchart.Text)
            If Trim(fidText) <> "" Then
               ' Numeric input is zero-padded to eight digits, so "123" becomes "00000123" before
               ' column 1 is searched. Both branches search the same column.
               If IsNumeric(fidText) Then fidText = Format(Val(fidText), "00000000")
               If NewMoni Then
                  SpreadSeek(sprMyungdan, 1, fidText, False, False)
               Else
                  SpreadSeek(sprMyungdan, 1, fidText, False, False)
               End If
               txtSchart.Text = ""
               txtSchart.Visible = False
            End If
      End Select
   End Sub
   ''' <summary>
   ''' Leaving the box discards the text and hides it again, so it only appears when shown
   ''' deliberately.
   ''' </summary>
   Private Sub txtSchart_Leave(sender As Object, e As EventArgs) Handles txtSchart.Leave
      txtSchart.Text = ""
      txtSchart.Visible = False
   End Sub

   Private Sub txtSSuname_Enter(sender As Object, e As EventArgs) Handles txtSSuname.Enter
      txtSSuname.SelectionStart = 0
      txtSSuname.SelectionLength = txtSSuname.Text.Length
      ' Name searches switch the IME to Hangul and match column 3 without padding.
      txtSSuname.ImeMode = ImeMode.Hangul
   End Sub
   Private Sub txtSSuname_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSSuname.KeyDown
      Dim fidText As String
      Select Case e.KeyCode
         Case Keys.Enter
            fidText = Trim(txtSSuname.Text)
            If Trim(fidText) <> "" Then
               If NewMoni Then
                  SpreadSeek(sprMyungdan, 3, fidText, False, False)
               Else
                  SpreadSeek(sprMyungdan, 3, fidText, False, False)
               End If
               txtSSuname.Text = ""
               txtSSuname.Visible = False
            End If
      End Select
   End Sub
   Private Sub txtSSuname_Leave(sender As Object, e As EventArgs) Handles txtSSuname.Leave
      txtSSuname.Text = ""
      txtSSuname.Visible = False
   End Sub
   Private Sub txtSilyun_Enter(sender As Object, e As EventArgs) Handles txtSilyun.Enter
      txtSilyun.SelectionStart = 0
      txtSilyun.SelectionLength = txtSilyun.Text.Length
      txtSilyun.ImeMode = ImeMode.Alpha
   End Sub
   Private Sub txtSilyun_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSilyun.KeyDown
      Dim fidText As String
      Select Case e.KeyCode
         Case Keys.Enter
            fidText = Trim(txtSilyun.Text)
            If Trim(fidText) <> "" Then
               ' Numeric input is padded to five digits, so "42" becomes "00042", and the seek
               ' runs on column 5 of sprMyungdan.
               If IsNumeric(fidText) Then fidText = Format(Val(fidText), "00000")
               SpreadSeek(sprMyungdan, 5, fidText, False, False)
               txtSilyun.Text = ""
               txtSilyun.Visible = False
            End If
      End Select
   End Sub

End Class
