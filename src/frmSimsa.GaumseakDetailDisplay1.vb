Option Strict Off
Option Explicit On

Imports DevComponents.DotNetBar
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Imports cspCalculate.clsCalculate_Ju
Imports cspModCommon.modCommon
Imports cspModCommon.modDbconExecute
Imports cspModComSpread.modComSpread
Imports cspModComRecord.modComRecord
Imports cspModels.modGiModel
Imports cspModels.modJinryoModel
Imports braneTec.modChunggu

Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leaving the box clears and hides it, so a half-typed number is never shown again the next
    ''' time the box opens.
    ''' </summary>
    Private Sub txtSilyun_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSilyun.Leave

        Me.txtSilyun.Text = ""
        Me.txtSilyun.Visible = False

    End Sub


    ''' <summary>
    ''' The whole text is selected on entry so that typing replaces the previous number, and the IME
    ''' is set to alphanumeric so digits are entered directly.
    ''' </summary>
    Private Sub txtSilyun1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSilyun1.Enter

        Me.txtSilyun1.SelectionStart = 0
        Me.txtSilyun1.SelectionLength = Len(Me.txtSilyun1.Text)

        Me.txtSilyun1.ImeMode = System.Windows.Forms.ImeMode.Alpha

    End Sub

    ''' <summary>
    ''' Only Enter does anything here. Other keys reach the text box as usual.
    ''' </summary>
    Private Sub txtSilyun1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSilyun1.KeyDown

        Dim KeyCode As System.Windows.Forms.Keys = eventArgs.KeyCode
        Dim RtnCode As String = ""

        Select Case KeyCode

            Case System.Windows.Forms.Keys.Enter

                RtnCode = Trim(txtSilyun1.Text)

                ' A blank entry leaves the box open and does nothing. A numeric entry is padded to
                ' five digits before the search, so "12" becomes "00012". This is the same form
                ' GaumseakDetailDisplay_1 writes into the 명일련 column. Non-numeric text is searched
                ' exactly as typed.
                If Trim(RtnCode) <> "" Then
                    If IsNumeric(RtnCode) Then RtnCode = Format(Val(RtnCode), "00000")

                    ' The search runs over column 5 of sprMdsub. The box is cleared and hidden
                    ' only after the search has been made.
                    SpreadSeek(sprMdsub, 5, RtnCode, False, False)

                    txtSilyun1.Text = ""
                    txtSilyun1.Visible = False

                End If

        End Select

    End Sub

    ''' <summary>
    ''' This mirrors txtSilyun_Leave: the box is emptied and hidden whenever focus leaves it.
    ''' </summary>
    Private Sub txtSilyun1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSilyun1.Leave

        Me.txtSilyun1.Text = ""
        Me.txtSilyun1.Visible = False

    End Sub

    ''' <summary>
    ''' This rebuilds the sprMdsub list for the chart and yuhyung held in gData. It empties the
    ''' sheet, calls GDataSet, reads the matching gi rows ordered by visit date and dup, and writes
    ''' one grid row per record. It then colours the rows according to nSheet and marks the visit
    ''' days on the calendar labels through NewonColor.
    ''' </summary>
    Private Sub GaumseakDetailDisplay_1(ByVal nSheet As Integer, ByVal aRow As Integer)

        Dim firstRow As Integer = 0
        Dim reader As DataTable
        Dim MyFields As String
        Dim i As Integer


        Dim r As Integer
        Dim giR As giRec

        giR = New giRec

        With sprMdsub.Sheets(0)

            ' The old data is cleared and then the rows are removed, so a reload for another chart
            ' never shows leftover rows.
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0

        End With

        Call GDataSet(True, False, Nothing)

        ' StopDetail is reset before the loop. If it turns True while rows are being written, the
        ' method leaves at once, so the calendar marking and the row activation below are skipped.
        StopDetail = False

        ' The ackgubun and yulaekMyung labels are worked out in SQL. For example, '090' with
        ' yulaek '9' shows "90%", and '090' with yulaek '0' shows "정액". Any code not listed gives
        ' a single space. A yulaek other than 0, 9 or 1 gives an empty yulaekMyung.
        MyFields = " Select gi_ackgubun, gi_inymd, gi_dup, gi_ilyun, gi_jy, gi_yulaek, gi_username, gi_etc11, gi_naewonil, "
        MyFields = MyFields & vbCrLf & " Case When gi_ackgubun = '1' then '20%특례'"
        MyFields = MyFields & vbCrLf & vbTab & vbTab & "WHEN gi_ackgubun ='2' then '정율'"
        MyFields = MyFields & vbCrLf & vbTab & vbTab & "WHEN gi_ackgubun ='3' then '정액'"
        MyFields = MyFields & vbCrLf & vbTab & vbTab & "WHEN gi_ackgubun ='4' then '노인'"
        MyFields = MyFields & vbCrLf & vbTab & vbTab & "WHEN gi_ackgubun ='5' then '10%특례' "
        MyFields = MyFields & vbCrLf & vbTab & vbTab & "WHEN gi_ackgubun ='000' then '0%' "
        MyFields = MyFields & vbCrLf & vbTab & vbTab & "WHEN gi_ackgubun ='003' then '3%' "
        MyFields = MyFields & vbCrLf & vbTab & vbTab & "WHEN gi_ackgubun ='005' then '5%' "
        MyFields = MyFields & vbCrLf & vbTab & vbTab & "WHEN gi_ackgubun ='010' then '10%' "
        MyFields = MyFields & vbCrLf & vbTab & vbTab & "WHEN gi_ackgubun ='014' then '14%' "
        MyFields = MyFields & vbCrLf & vbTab & vbTab & "WHEN gi_ackgubun ='015' then '15%' "
        MyFields = MyFields & vbCrLf & vbTab & vbTab & "WHEN gi_ackgubun ='020' then '20%' "
        MyFields = MyFields & vbCrLf & vbTab & vbTab & "WHEN gi_ackgubun ='030' then '30%' "
        MyFields = MyFields & vbCrLf & vbTab & vbTab & "WHEN gi_ackgubun ='035' then '35%' "
        MyFields = MyFields & vbCrLf & vbTab & vbTab & "WHEN gi_ackgubun ='040' then '40%' "
        MyFields = MyFields & vbCrLf & vbTab & vbTab & "WHEN gi_ackgubun ='050' then '50%' "
        MyFields = MyFields & vbCrLf & vbTab & vbTab & "WHEN gi_ackgubun ='090' AND gi_yulaek = '0'  then '정액' "
        MyFields = MyFields & vbCrLf & vbTab & vbTab & "WHEN gi_ackgubun ='090' AND gi_yulaek = '9'  then '90%' "
        MyFields = MyFields & vbCrLf & vbTab & vbTab & "WHEN gi_ackgubun ='091' then '정액(65세이상)' "
        MyFields = MyFields & vbCrLf & vbTab & vbTab & "WHEN gi_ackgubun ='100' then '100%' "
        MyFields = MyFields & vbCrLf & vbTab & vbTab & "ELSE ' '  END as ackgubun, "
        MyFields = MyFields & vbCrLf & " CASE WHEN gi_yulaek ='0' THEN '정액'  "
        MyFields = MyFields & vbCrLf & vbTab & vbTab & vbTab & " WHEN gi_yulaek ='9' THEN '정율'  "
        MyFields = MyFields & vbCrLf & vbTab & vbTab & vbTab & " WHEN gi_yulaek ='1' THEN '정율'  "
        MyFields = MyFields & vbCrLf & vbTab & vbTab & vbTab & "ELSE '' END as yulaekMyung, "
        MyFields = MyFields & vbCrLf & " gi_okchk, gi_etc11, gi_kigan, gi_jupsuno, gi_sayu "
        ' The table name is "gi" followed by deR.dbGFile, which deRecordSetting builds from dbSde,
        ' dbGubun, dbChasu and dbYm. Those fields must therefore be set before this runs.
        MyFields = MyFields & vbCrLf & " FROM gi" & deR.dbGFile & "    "
        MyFields = MyFields & vbCrLf & " WHERE gi_week = '" & SqlText(deR.dbWeek) & "' "
        MyFields = MyFields & vbCrLf & " AND gi_saup = '" & SqlText(deR.dbSaup) & "' "
        MyFields = MyFields & vbCrLf & " AND gi_weibgu = '" & SqlText(deR.dbWeibgu) & "' "
        MyFields = MyFields & vbCrLf & " AND gi_chart = '" & SqlText(gData.Chart) & "' "
        MyFields = MyFields & vbCrLf & " AND gi_yuhyung = '" & SqlText(gData.Yuhyung) & "'  "
        MyFields = MyFields & vbCrLf & " ORDER BY gi_inymd ASC, gi_dup ASC "

        reader = My_SELECT(myCon, MyFields, deR.dbGDbName)

        ' When no rows come back the grid stays empty, but the NewMoni block further down still
        ' runs.
        If reader.Rows.Count > 0 Then

            With sprMdsub.Sheets(0)

                ' The sheet is sized to the record count up front. r starts at 0 and moves down
                ' one row for each record.
                .RowCount = reader.Rows.Count

                For Each drR As DataRow In reader.Rows

                    If StopDetail Then Exit Sub
                    ' Each record starts from a cleared giRec, so no field carries over from the
                    ' previous row.
                    Call giRecordClear(giR)

                    giR.ackGubun = Trim(drR("gi_ackgubun") & "")
                    giR.Inymd = Trim(drR("gi_inymd") & "")
                    giR.Dup = drR("gi_dup")
                    giR.Ilyun = Trim(drR("gi_ilyun") & "")
                    giR.Jy = Trim(drR("gi_jy") & "")
                    giR.Yulaek = Trim(drR("gi_yulaek") & "")
                    giR.okChk = Trim(drR("gi_okchk") & "")

                    giR.username = Trim(drR("gi_username") & "")

                    giR.Etc11 = Trim(drR("gi_etc11") & "")

                    giR.Naewonil = Trim(drR("gi_naewonil") & "")
                    giR.Jupsuno = Trim(drR("gi_jupsuno") & "")
                    giR.Sayu = Trim(drR("gi_sayu") & "")

                    ' When okChk is "1", the first cell is given a check box that uses the okCheck
                    ' picture, and it is ticked.
                    If Trim(giR.okChk) = "1" Then

                        Dim cell As CheckBoxCellType = New CheckBoxCellType()

                        cell.Picture.True = My.Resources.okCheck
                        .Cells(r, 0).CellType = cell

                        .Cells(r, 0).Value = True
                    End If

                    .Cells(r, .Columns("진료일자").Index).Text = Dtrim(giR.Inymd)
                    .Cells(r, .Columns("정액/율").Index).Text = Trim(drR("yulaekMyung") & "")
                    .Cells(r, .Columns("구분").Index).Text = Trim(drR("ackgubun"))
                    ' The ilyun value is padded to five digits, so 12 is shown as "00012".
                    ' txtSilyun1 pads its search text the same way so that it can find this cell.
                    .Cells(r, .Columns("명일련").Index).Text = Format(myVal(giR.Ilyun), "00000")
                    .Cells(r, .Columns("jy").Index).Text = Trim(giR.Jy)
                    .Cells(r, .Columns("yulaek").Index).Text = Trim(giR.Yulaek)
                    .Cells(r, .Columns("dup").Index).Text = giR.Dup
                    .Cells(r, .Columns("ackGubun").Index).Text = Trim(giR.ackGubun)

                    ' The cell shows the gi_etc11 code, a space, and then the name CodeMyungSeek
                    ' returns for that code under "점검구분".
                    .Cells(r, .Columns("점검구분").Index).Text = giR.Etc11 & " " & CodeMyungSeek("점검구분", giR.Etc11, False, "", False)

                    .Cells(r, .Columns("내원일").Index).Text = Trim(drR("gi_naewonil"))
                    .Cells(r, .Columns("giKigan").Index).Text = Trim(drR("gi_kigan"))

                    .Cells(r, .Columns("접수번호").Index).Text = giR.Jupsuno
                    .Cells(r, .Columns("사유").Index).Text = giR.Sayu

                    ' 화면 체크
                    CellX(sprMdsub.Sheets(0), r, "okchk").Text = giR.okChk

                    ' nSheet decides the highlighting. Sheet 4 shades the whole row orange when
                    ' okChk is "1". Sheets 5 and 6 colour the text from column 1 to the
                    ' second-to-last column by gi_etc11: "1" red, "2" blue, "3" magenta. Any other
                    ' sheet gets no colour.
                    Select Case nSheet
                        Case 4

                            If Trim(giR.okChk) = "1" Then
                                .Cells(r, 0, r, .ColumnCount - 1).BackColor = Color.FromArgb(252, 223, 178)
                            End If

                        Case 5, 6
                            Select Case Trim(giR.Etc11)
                                Case "1"

                                    .Cells(r, 1, r, .ColumnCount - 2).ForeColor = Color.Red

                                Case "2"

                                    .Cells(r, 1, r, .ColumnCount - 2).ForeColor = Color.Blue

                                Case "3"

                                    .Cells(r, 1, r, .ColumnCount - 2).ForeColor = Color.Magenta

                                Case Else

                            End Select

                        Case Else


                    End Select

                    ' A non-empty sayu colours the first cell: salmon when the value is numeric,
                    ' light sea green otherwise.
                    If Trim(giR.Sayu) <> "" Then
                        If IsNumeric(giR.Sayu) Then
                            .Cells(r, 0).BackColor = Color.Salmon
                        Else
                            .Cells(r, 0).BackColor = Color.LightSeaGreen
                        End If
                    End If

                    r += 1

                Next

                ' Rows are walked from the last one holding data back to row 0, and each visit
                ' date is passed to NewonColor. Because the rows are sorted by gi_inymd ascending,
                ' the earliest date is handled last.
                For i = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) To 0 Step -1

                    Call NewonColor(.Cells(i, .Columns("진료일자").Index).Value)

                Next

            End With

        End If
        reader = Nothing


        ' Only when NewMoni is set and _frmChungGu.ClickChk is False is a row made active and its
        ' detail opened through GaumseakDetailDisplay_2. Any exception in that step is logged
        ' through ErrLog2 rather than raised.
        If NewMoni = True Then
            If _frmChungGu.ClickChk = False Then

                Dim Count As Integer = sprMdsub.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data)

                Try
                    For i = 0 To Count

                        If sprMdsub.Sheets(0).Cells(i, 0).Value = False Then
                            If firstRow > 0 Then
                                firstRow = i
                                Exit For
                            End If
                        End If

                    Next

                    If firstRow > 0 Then
                        firstRow = 0
                    End If

                    sprMdsub.Sheets(0).SetActiveCell(firstRow, 0)

                    Call GaumseakDetailDisplay_2(firstRow, False)


                Catch ex As Exception
                    ErrLog2(ex.Message, True)
                End Try
            End If

        End If

    End Sub

    ''' <summary>
    ''' This marks the visit day taken from Ymd on the LabelX controls in pnlTopB_we whose names run
    ''' from lbl1 to lbl31. Only the day part is used, so two dates with the same day mark the same
    ''' label.
    ''' </summary>
    Private Sub NewonColor(Ymd As String)

        Dim copyLabel As DevComponents.DotNetBar.LabelX


        For Each lbl As Control In pnlTopB_we.Controls

            If TypeOf lbl Is DevComponents.DotNetBar.LabelX Then

                For i = 1 To 31

                    copyLabel = New DevComponents.DotNetBar.LabelX
                    copyLabel.Name = "lbl" & i


                    ' Val of the last two characters gives the day number. For example, a value
                    ' ending in "05" gives 5, which matches lbl5. That label turns white on lime
                    ' green, and the inner loop stops.
                    If i = Val(Strings.Right(Ymd, 2)) Then

                        If lbl.Name = copyLabel.Name Then

                            lbl.ForeColor = Color.White
                            lbl.BackColor = Color.LimeGreen
                            Exit For
                        End If

                    End If

                    ' A label whose text is already white gets the pink background before its own
                    ' day is reached. So after the reverse walk in GaumseakDetailDisplay_1, the
                    ' earliest visit day ends lime green and every other visited day ends pink.
                    If lbl.ForeColor = Color.White Then

                        lbl.BackColor = Color.FromArgb(249, 178, 192)



                    End If

                Next

            End If
        Next


    End Sub

    ''' <summary>
    ''' Resets each field listed below: strings become empty and numbers become 0.
    ''' GaumseakDetailDisplay_1 calls this before filling each record.
    ''' </summary>
    Public Sub giRecordClear(ByRef giR As giRec)

        giR.Week = ""
        giR.Saup = ""
        giR.Weibgu = ""
        giR.Chart = ""
        giR.Yuhyung = ""
        giR.ackGubun = ""
        giR.Inymd = ""
        giR.Dup = 0
        giR.Jy = ""
        giR.Yulaek = ""
        giR.Sutak = ""
        giR.saupKiho = ""
        giR.Jungno = ""
        giR.Piboname = ""
        giR.Suname = ""
        giR.Jumin = ""
        giR.Machino = ""
        giR.Ilsu = 0
        giR.Kigan = 0
        giR.Naewonil = ""
        giR.Hap1 = 0
        giR.Hap2 = 0
        giR.gasanYul = 0
        giR.Gasankum = 0
        giR.Chong = 0
        giR.Bon = 0
        giR.Chung = 0
        giR.Gongsangchk = ""
        giR.Chohaesu = 0
        giR.choSimHaesu = 0
        giR.Jaehaesu = 0
        giR.jaeSimHaesu = 0
        giR.Balhanghaesu = 0
        giR.ctChong = 0
        giR.mriChong = 0
        giR.Jongbl = ""
        giR.jangKiKum = 0
        giR.machiName = ""
        giR.machiJumin = ""
        giR.FIbymd = ""
        giR.Ibymd = ""
        giR.Chymd = ""
        giR.Teymd = ""
        giR.chojinTime = ""
        giR.teTime = ""
        giR.gongjeChk = ""
        giR.gongjeNo = ""
        giR.Ilyun = 0
        giR.beforeIlyun = 0

        giR.prevJupsuno = ""

        giR.Chunggu = ""
        giR.simsaChasu = ""
        giR.Jupsuno = ""

        giR.nextIlyun = ""

        giR.Sayu = ""
        giR.Style = ""

        giR.jinchalHaesu = 0
        giR.jinChongKum = 0
        giR.chaChungKum = 0
        giR.DabulKum = 0
        giR.ChongKumak = 0
        giR.BChung = 0
        giR.BChong = 0
        giR.AChong = 0
        giR.sjGubun = ""
        giR.Jiwon = 0
        giR.BohunKumak = 0
        giR.Bohun = ""
        giR.BohunNO = ""
        giR.disChoSimHaesu = 0
        giR.disJaeSimHaesu = 0
        giR.disJinchalHaesu = 0
        giR.disJinChongKum = 0

        giR.drgCode = ""
        giR.drgSebu = ""
        giR.sChong = 0
        giR.drugMargin = 0

        giR.JaboYn = ""
        giR.Etc1 = ""
        giR.Etc2 = ""
        giR.Etc3 = ""
        giR.Etc4 = ""
        giR.Etc5 = ""
        giR.Etc6 = ""
        giR.Etc7 = ""
        giR.Etc8 = ""
        giR.Etc9 = ""
        giR.Etc10 = ""

        giR.AChongKumak = 0
        giR.bhBonKumak = 0
        giR.jaboKiho = ""
        giR.acceptNO = ""
        giR.vouchNO = ""

        giR.pChongKumak = 0
        giR.pBonKumak = 0
        giR.pChungKumak = 0
        giR.pBChungKumak = 0

        giR.Etc11 = ""
        giR.Etc12 = ""
        giR.Etc13 = ""
        giR.Etc14 = ""
        giR.Etc15 = ""

        ' okChk is reset to "0" rather than empty, so a cleared record reads as not checked, and
        ' the okChk test in GaumseakDetailDisplay_1 leaves its first cell as it is.
        giR.okChk = "0"
        giR.username = ""


    End Sub

    ''' <summary>
    ''' Calls GDataSet, then applies Chk first through SimsaEndUpdate_Gi and then through
    ''' SimsaEndUpdate for ogData, passing gData.Ymd to both. Since VB compares Nothing as equal to
    ''' "", a Nothing Ymd is passed on as an empty string.
    ''' </summary>
    Public Sub ChkOk(ByVal ogData As GumData, ByVal Chk As String, Optional ByVal AllChk As Boolean = True)

        Call GDataSet(False, False, Nothing)

        Call SimsaEndUpdate_Gi(Chk, If(gData.Ymd = "", "", gData.Ymd))

        Call SimsaEndUpdate(ogData, "0", Chk, If(gData.Ymd = "", "", gData.Ymd), False)


    End Sub

    ''' <summary>
    ''' Sets jr_simsa to onChk on the jrTbl rows that match saup, weibgu, chart, yuhyung and ymd. It
    ''' also stamps jr_update as yyyyMMddHHmmss and records the current user in jr_upuser. onChk is
    ''' placed in the SQL without quotes, so it must be numeric text such as "1" or "0".
    ''' </summary>
    Private Sub jinryoSimsaUpdate(ByVal Gubun As Integer,
                                  ByVal jrTbl As String, ByVal jinryoDB As String,
                                  ByVal onChk As String, ByVal Saup As String,
                                  ByVal Weibgu As String, ByVal Ymd As String,
                                  ByVal Chart As String, ByVal Yuhyung As String)

        Dim myQry As String = ""

        Try

            myQry = " UPDATE " & jrTbl & " SET "
            myQry = myQry & vbLf & " jr_simsa =   " & onChk & ", "

            ' When Gubun is 1, jr_etc20 is set to the same onChk value. Comparing the integer with
            ' "1" relies on the implicit conversion that Option Strict Off allows.
            If Gubun = "1" Then
                myQry = myQry & vbLf & " jr_etc20 = " & onChk & ", "
            End If

            myQry = myQry & vbLf & " jr_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
            myQry = myQry & vbLf & " jr_upuser = '" & cUsrR.ID & "' "
            myQry = myQry & vbLf & " WHERE jr_saup = '" & SqlText(Saup) & "' "
            myQry = myQry & vbLf & " AND jr_weibgu = '" & SqlText(Weibgu) & "'  "
            myQry = myQry & vbLf & " AND jr_chart = '" & SqlText(Chart) & "'  "
            myQry = myQry & vbLf & " AND jr_yuhyung = '" & SqlText(Yuhyung) & "'  "
            myQry = myQry & vbLf & " AND jr_ymd = '" & SqlText(Ymd) & "' "

            My_EXECUTE(myCon, myQry, jinryoDB)


        Catch ex As Exception

            ' On failure, the query text is logged instead of an error being raised. The message
            ' describes the action as completion or its undo when Gubun is 0, and as deletion for
            ' any other value.
            ErrLog2(If(Gubun = 0, "외래 화면심사 심사완료,완료취소", "외래 화면심사 삭제") & "시 오류 발생" & vbLf & myQry, False)

        End Try

    End Sub


    ''' <summary>
    ''' Reads the totals for the current gi table through giTotalSeek and writes them into row 0 of
    ''' frmDetail2.sprKumak, columns 0 to 16, with thousands separators. For example, 1234567 is
    ''' shown as "1,234,567". When giTotalSeek returns False, the grid is left unchanged.
    ''' </summary>
    Public Sub GTQuery()

        Dim giTotal As giTotalRecord
        If giTotalSeek(giTotal, deR.dbWeek, deR.dbSaup, deR.dbWeibgu, deR.dbYuhyung, "gi" & deR.dbGFile, deR.dbGDbName) = True Then

            With Me.frmDetail2.sprKumak.Sheets(0)

                .Cells(0, 0).Text = Format(Val(giTotal.Count), "#,0")
                .Cells(0, 1).Text = Format(Val(giTotal.chongKumak), "#,0")
                .Cells(0, 2).Text = Format(Val(giTotal.bonKumak), "#,0")
                .Cells(0, 3).Text = Format(Val(giTotal.chungKumak), "#,0")
                .Cells(0, 4).Text = Format(Val(giTotal.jiwonKumak), "#,0")
                .Cells(0, 5).Text = Format(Val(giTotal.jangKumak), "#,0")
                .Cells(0, 6).Text = Format(Val(giTotal.sangKumak), "#,0")
                .Cells(0, 7).Text = Format(Val(giTotal.pChongKumak), "#,0")
                .Cells(0, 8).Text = Format(Val(giTotal.pbonKumak), "#,0")
                .Cells(0, 9).Text = Format(Val(giTotal.pChungKumak), "#,0")
                .Cells(0, 10).Text = Format(Val(giTotal.pbChungKumak), "#,0")
                .Cells(0, 11).Text = Format(Val(giTotal.aChongKumak), "#,0")
                .Cells(0, 12).Text = Format(Val(giTotal.allChongKumak), "#,0")
                .Cells(0, 13).Text = Format(Val(giTotal.bChungKumak), "#,0")
                .Cells(0, 14).Text = Format(Val(giTotal.bChong), "#,0")
                .Cells(0, 15).Text = Format(Val(giTotal.aChong), "#,0")
                .Cells(0, 16).Text = Format(Val(giTotal.bhBonKumak), "#,0")

            End With

        End If

    End Sub

    ''' <summary>
    ''' Writes Kigan to gi_kigan for the record identified by gData's jy, yulaek, ackgubun, chart
    ''' and giDup in the current gi table. Kigan and giDup go into the SQL without quotes. The first
    ''' character of gi_sutak is compared with Val(deR.dbYuhyung), so a yuhyung of "05" matches a
    ''' sutak that starts with "5".
    ''' </summary>
    Private Sub KiganSave(Kigan As Integer)

        Dim gMyQuery = "UPDATE gi" & deR.dbGFile & "  SET  "

        gMyQuery = gMyQuery & vbCrLf & "  gi_kigan =  " & Kigan & " "
        gMyQuery = gMyQuery & vbCrLf & " WHERE  gi_saup = '" & SqlText(deR.dbSaup) & "'  AND gi_weibgu = '" & SqlText(deR.dbWeibgu) & "' "
        gMyQuery = gMyQuery & vbCrLf & " AND gi_jy=  '" & SqlText(gData.Jy) & "'  AND gi_yulaek = '" & SqlText(gData.Yulaek) & "'   AND gi_ackgubun = '" & SqlText(gData.ackGubun) & "'  "
        gMyQuery = gMyQuery & vbCrLf & " AND left(gi_sutak,1)  = '" & Val(deR.dbYuhyung) & "'   AND gi_chart = '" & SqlText(gData.Chart) & "'  "
        gMyQuery = gMyQuery & vbCrLf & " AND  gi_dup = " & gData.giDup & "  "
        gMyQuery = gMyQuery & vbCrLf & " AND gi_week = '" & SqlText(deR.dbWeek) & "' "

        My_EXECUTE(myCon, gMyQuery, deR.dbGDbName)

    End Sub

End Class
