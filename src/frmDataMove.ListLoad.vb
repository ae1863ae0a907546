' Builds the data move grid on sheet 1 of sprDataMove for the claim period in MovR and keeps two
' header text boxes aligned with that grid. On load the form prepares the sheets and calls
' ListLoad, which validates the period, calls ChungguTableCheck for each month in it, then fills
' the rows. For inpatient moves the rows come from DataMove_List_Ib, whose returned earliest start
' date decides where a run of one-column-per-day cells begins. ListLoad then extends the columns
' from that date to the period's end date.
#Region "Imports"
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
#End Region

Partial Public Class frmDataMove
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Keeps the parent form so ListLoad can return focus to its end date picker when the period is
    ''' invalid.
    ''' </summary>
    Public Sub New(frmChungGu As frmChungGu)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출문 뒤에 초기화 코드를 추가하십시오.
        _frmChungGu = frmChungGu
    End Sub

#Region "자료이동 FORM LOAD"  '>>frmDataMove_Load

    Private Sub frmDataMove_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Call SpreadSetCursor(Me)

        With sprDataMove
            .Sheets(1).Visible = True
            .ActiveSheetIndex = 1
            .Sheets(0).Columns(8).Visible = False

        End With

        '자료이동 list display
        Call ListLoad()
        '돋보기
        Call SearchLoaction()
        '스프레드사이즈 변경
        AddHandler sprDataMove.Resize, AddressOf SearchLoaction  'resize
        '스프레드 움직임이 있을경우
        AddHandler sprDataMove.LeftChange, AddressOf SearchLoaction
        '스프레드 컬럼width변경
        AddHandler sprDataMove.ColumnWidthChanged, AddressOf SearchLoaction
    End Sub

#End Region

#Region "돋보기 위치잡기"
    Private Sub SearchLoaction()

        ' txtChart goes with header column 1 and txtSuname with column 2, the chart number and
        ' patient name columns.
        Call SprHeader_Ctrl(Me.sprDataMove, 1, txtChart, 1, -1)
        Call SprHeader_Ctrl(Me.sprDataMove, 2, txtSuname, 1, -1)

    End Sub

#End Region

    '>>ListLoad
    Public Sub ListLoad()
        Dim sDate As String
        Dim nYear As Integer
        Dim nMonth As Integer

        With sprDataMove.Sheets(1)
            ' The sheet is emptied before the conditions are checked, so an early exit leaves an
            ' empty grid rather than stale rows.
            If .RowCount > 0 Then .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        If DataMove_Jogun() = False Then Exit Sub
        ' Dates are fixed-width yyyyMMdd strings, so string comparison orders them correctly.
        If MovR.sYmd > MovR.eYmd Then
            Call Msg("자료이동 기간을 다시 확인하여주세요", MessageBoxButtons.OK, 1, "")
            _frmChungGu.dtpEymd.Focus()
            Exit Sub
        End If
        sDate = MovR.sYmd
        Dim sDateL As Date = Date.Parse(Format(Val(MovR.sYmd), "0000-00-00"))

        ' Walks month by month through the period, checking each month's table: 20231115 to
        ' 20240210 gives 202311, 202312, 202401 and 202402. After the first pass sDate is always
        ' the 1st of the next month.
        While Mid(sDate, 1, 6) <= Mid(MovR.eYmd, 1, 6)
            nYear = CInt(Mid(sDate, 1, 4))
            nMonth = CInt(Mid(sDate, 5, 2))
            ChungguTableCheck(Strings.Left(sDate, 6))
            nMonth = nMonth + 1
            If nMonth > 12 Then
                nYear = nYear + 1
                nMonth = 1
            End If
            sDate = Format(Val(nYear), "0000") & Format(Val(nMonth), "00") & "01"
        End While

        With sprDataMove.Sheets(1)
            ' Admission and claim start and end dates apply only to inpatients, so their columns
            ' are hidden for outpatient moves.
            If MovR.Weibgu = "외래" Then
                .Columns(.Columns("입원일자").Index).Visible = False
                .Columns(.Columns("청구시작일").Index).Visible = False
                .Columns(.Columns("청구종료일").Index).Visible = False
            Else
                .Columns(.Columns("입원일자").Index).Visible = True
                .Columns(.Columns("청구시작일").Index).Visible = True
                .Columns(.Columns("청구종료일").Index).Visible = True

            End If

        End With

        Dim vDate As String
        If MovR.Weibgu = "입원" Then
            vDate = DataMove_List_Ib()
        Else
            vDate = DataMove_List_We()
        End If

        ' Counts the days from the earliest list date to the period end. For 20240105 to 20240110
        ' this gives 5.
        Dim myDayCount As Integer = DateDiff("d", Format(Val(Replace(vDate, "-", "")), "0000-00-00"), Format(Val(MovR.eYmd), "0000-00-00"))

        With sprDataMove.Sheets(1)

            ' Adds one column per day, inclusive, after the 8 fixed columns. The example above
            ' gives columns 8 to 13, 14 in all.
            .Columns.Count = 8 + myDayCount + 1
            .Columns(8, 8 + myDayCount).Width = 30
            For KK As Integer = 8 To 8 + myDayCount
                Dim cellType As New FarPoint.Win.Spread.CellType.ImageCellType
                cellType.Style = FarPoint.Win.RenderStyle.Tile
                .Columns(KK).CellType = cellType
                .Columns(KK).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                .Columns(KK).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

            Next

        End With

        Dim LfromDate As Date = Date.Parse(Format(Val(Replace(vDate, "-", "")), "0000-00-00"))
        Dim tDate As Integer = Replace(vDate, "-", "")
        Dim vCol As Integer = 0

        ' n1 rises by 1 each pass, so past a month end it briefly holds an impossible date such as
        ' 20240132. Resetting it on the 1st keeps it in step with LfromDate, so the number of
        ' passes matches the day columns.
        For n1 As Integer = tDate To CInt(MovR.eYmd)

            With sprDataMove.Sheets(1)
                ' On the first of a month n1 is reset to that date as yyyyMMdd.
                If LfromDate.Day = "1" Then n1 = Format(LfromDate, "yyyyMMdd")
                .ColumnHeader.Cells(0, 8 + vCol).Text = LfromDate.Day
                ' Each day column's tag holds its date as a yyyyMMdd number, and its header holds
                ' only the day of the month.
                .Columns(8 + vCol).Tag = n1
                LfromDate = LfromDate.AddDays(1)
                vCol += 1
            End With
        Next

    End Sub

    '>>DataMove_List_Ib
    Private Function DataMove_List_Ib() As String
        Dim myTable As DataTable
        Dim nRow As Integer = 0
        Dim sQuery As String
        Dim vDate As String
        Dim IBRecord As IbwonRecord
        Dim vLfromDate As String

        ' Starting from the period start means the result is never later than sYmd, and it is
        ' returned unchanged when no rows are found.
        vLfromDate = MovR.sYmd

        With sprDataMove.Sheets(1)
            .Columns(.Columns("C").Index).Label = "C"
            If .RowCount > 0 Then .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0

        End With

        sQuery = " SELECT it.*, ich.* FROM it, ich "
        sQuery &= vbCrLf & "  WHERE it_chart = ch_chart "
        sQuery &= vbCrLf & "  AND it_ibymd = ch_ibymd "
        sQuery &= vbCrLf & "  AND ch_endymd >= '" & Replace(MovR.sYmd, "'", "''") & "' "
        sQuery &= vbCrLf & "  AND ch_endymd <= '" & Replace(MovR.eYmd, "'", "''") & "' "
        sQuery &= vbCrLf & "  AND ch_saup = '" & Replace(MovR.Saup, "'", "''") & "' "

        ' A type filter is added only when Yuh has a nonzero numeric value. Code "04" selects
        ' every type up to 04, and any other code selects an exact match.
        If Val(MovR.Yuh) > "00" Then
            If Trim(MovR.Yuh) = "04" Then
                sQuery &= vbCrLf & "  AND ch_yuhyung <= '04' "
            Else
                sQuery &= vbCrLf & "  AND ch_yuhyung = '" & Replace(MovR.Yuh, "'", "''") & "' "
            End If
        End If

        sQuery &= vbCrLf & " AND ch_gubun >= '1' "
        sQuery &= vbCrLf & "  ORDER BY it_chart ASC, it_ibymd ASC "

        myTable = My_SELECT(myCon, sQuery, WSREC.DBDir)
        If myTable.Rows.Count = 0 Then
            myTable = Nothing
            Return vLfromDate
        End If

        sprDataMove.Sheets(1).RowCount = myTable.Rows.Count

        For Each irow As DataRow In myTable.Rows

            With sprDataMove.Sheets(1)

                IBRecord = ReadFromIbwon(irow)
                .Rows(nRow).Tag = IBRecord

                CellX(sprDataMove.Sheets(1), nRow, "C").Value = False
                CellX(sprDataMove.Sheets(1), nRow, "차트번호").Value = Format(Val(Trim(irow("it_chart"))), "00000000")
                CellX(sprDataMove.Sheets(1), nRow, "수진자명").Value = irow("it_suname")
                CellX(sprDataMove.Sheets(1), nRow, "유형").Value = CodeMyungSeek("유형", irow("ch_yuhyung"), False, "", False)
                CellX(sprDataMove.Sheets(1), nRow, "유형코드").Value = irow("ch_yuhyung")
                CellX(sprDataMove.Sheets(1), nRow, "입원일자").Value = Format(Val(irow("it_ibymd")), "0000-00-00")
                CellX(sprDataMove.Sheets(1), nRow, "청구시작일").Value = Format(Val(irow("ch_startymd")), "0000-00-00")
                vDate = Format(Val(irow("ch_startymd")), "0000-00-00")

                ' Tracks the earliest claim start date. With sYmd 20240101 and rows starting
                ' 20231220 and 20240105, the result is 20231220.
                vLfromDate = If(vLfromDate = "", Replace(vDate, "-", ""),
                                If(vLfromDate > Replace(vDate, "-", ""), Replace(vDate, "-", ""), Replace(vLfromDate, "-", "")))
                CellX(sprDataMove.Sheets(1), nRow, .Columns("청구종료일").Index).Value = Format(Val(irow("ch_endymd")), "0000-00-00")

                If Trim(irow("ch_etc10") & "") = "1" Then .Rows(nRow).ForeColor = Color.Blue

                ' Red is applied after blue, so a row that meets both conditions ends up red.
                If irow("ch_simchk") = "1" Then
                    If MovR.MoveNot Then
                        .Rows(nRow).ForeColor = Color.Red
                    End If
                End If
                nRow += 1

            End With

        Next
        myTable = Nothing

        Return vLfromDate
    End Function

End Class
