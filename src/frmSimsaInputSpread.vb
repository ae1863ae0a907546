' Keeps an editable grid of claim code lines (sprCode, sheet 0), one row per code entry.
' gnSpreadInsert appends a row from a gnRecord. spreadToStructureGn reads a row back into a
' gnRecord stamped with the header fields of scR.giR. Pressing Enter walks the cursor across
' columns 0 to 7: on the code column it checks the code through ysCodeInsert, and on columns 3 to
' 7 it recomputes the row's amounts with kumakCalculate. ysStopSeek and ysRepSeek query the
' database by code and date to refuse stopped codes and to swap in a representative code. scR and
' deR are read by the handlers, so they must be assigned before the user starts typing or
' clicking.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports cspModCommon
Imports cspModComSpread

Partial Public Class frmSimsaInputSpread
    Public Public_Main As Object
    ''' <summary>
    ''' Supplies giR.Yuhyung, which gates the insurance menu item and is passed to ysCodeInsert, and
    ''' every header field that spreadToStructureGn copies into each record.
    ''' </summary>
    Public scR As cspCalculateStructure.clsCalculateStructure.simsaCheckRecord
    ''' <summary>
    ''' dbYm gates whether the right-click menu items are re-evaluated, and a trimmed dbYh equal to
    ''' "H" is passed as a flag to ysCodeInsert (from DialogKey only) and to LicenseExchange.
    ''' </summary>
    Public deR As modChunggu.DBEntri
    Private Sub frmSimsaInputSpread_Load(sender As Object, e As EventArgs) Handles Me.Load
        SpreadSetCursor(Me)  '마우스로 가려짐 방지
    End Sub

    ''' <summary>
    ''' Recomputes one row from its own cells. 단가, 일투여량 and 총투 must be numeric; otherwise a message
    ''' is shown and the row is left untouched. D and 상한가 fall back to 0. For example, 단가 1,250, 일투
    ''' 3, D 3 and 총투 5 give 1회투약 1 and 금액 18,750 (3 × 5 × 1,250, passed through RoundD).
    ''' </summary>
    Private Sub kumakCalculate(ByVal Row As Integer)
        Dim mySelectedSheet As FarPoint.Win.Spread.SheetView
        mySelectedSheet = sprCode.Sheets(0)

        Dim DblDanga As Double = 0
        If IsNumeric(mySelectedSheet.Cells(Row, mySelectedSheet.Columns("단가").Index).Value) = True Then
            DblDanga = mySelectedSheet.Cells(Row, mySelectedSheet.Columns("단가").Index).Value
        Else
            MsgBox("단가를 확인하세요.!!!", MsgBoxStyle.Information, "예제상사 (주)")
            Exit Sub
        End If

        Dim DblIlto As Double = 0
        If IsNumeric(mySelectedSheet.Cells(Row, mySelectedSheet.Columns("일투여량").Index).Value) = True Then
            DblIlto = mySelectedSheet.Cells(Row, mySelectedSheet.Columns("일투여량").Index).Value
        Else
            MsgBox("일투를 확인하세요.!!!", MsgBoxStyle.Information, "예제상사 (주)")
            Exit Sub
        End If
        ' D is optional and only divides the daily dose; a blank or non-numeric D leaves it at 0,
        ' which the branch below treats as one dose per day.
        Dim IntHaesu As Long = 0
        If IsNumeric(mySelectedSheet.Cells(Row, mySelectedSheet.Columns("D").Index).Value) = True Then
            IntHaesu = mySelectedSheet.Cells(Row, mySelectedSheet.Columns("D").Index).Value
        End If

        Dim IntChongto As Long = 0
        If IsNumeric(mySelectedSheet.Cells(Row, mySelectedSheet.Columns("총투").Index).Value) = True Then
            IntChongto = mySelectedSheet.Cells(Row, mySelectedSheet.Columns("총투").Index).Value
        Else
            MsgBox("총투를 확인하세요.!!!", MsgBoxStyle.Information, "예제상사 (주)")
            Exit Sub
        End If

        Dim DblMDanga As Double = 0
        If IsNumeric(mySelectedSheet.Cells(Row, mySelectedSheet.Columns("상한가").Index).Value) = True Then
            DblMDanga = mySelectedSheet.Cells(Row, mySelectedSheet.Columns("상한가").Index).Value
        End If

        Dim strYakgu As String = "" : strYakgu = Trim(mySelectedSheet.Cells(Row, mySelectedSheet.Columns("코드구분").Index).Value)
        Dim strGasan As String = "" : strGasan = Trim(mySelectedSheet.Cells(Row, mySelectedSheet.Columns("가산구분").Index).Value)
        Dim strBYmd As String = "" : strBYmd = Trim(mySelectedSheet.Cells(Row, mySelectedSheet.Columns("변경일자").Index).Value)


        Dim Dbl1Toyak As Double = 0
        Dim DblKumak As Double = 0
        ' Guards the division: with 일투 2 and D 0 the per-dose value is simply 2, while D 4 would
        ' give 0.5.
        If IntHaesu > 0 Then
            Dbl1Toyak = DblIlto / IntHaesu
        Else
            Dbl1Toyak = DblIlto
        End If

        ' The amount ignores D and 상한가; only daily dose, total and unit price enter the product.
        DblKumak = RoundD((DblIlto * IntChongto * DblDanga), 0, False, "")
        mySelectedSheet.Cells(Row, mySelectedSheet.Columns("1회투약").Index).Value = Dbl1Toyak
        ' The "#,###" mask stores text such as "18,750", and a zero amount becomes an empty
        ' string; spreadToStructureGn later turns both back into numbers through IsNumeric, with
        ' the blank read as 0.
        mySelectedSheet.Cells(Row, mySelectedSheet.Columns("금액").Index).Value = Format(DblKumak, "#,###")
        ' 상한차액 is the margin (상한가 - 단가) × daily dose × total, none without a 상한가.
        mySelectedSheet.Cells(Row, mySelectedSheet.Columns("상한차액").Index).Value = Format(If(DblMDanga > 0, RoundD(((DblMDanga - DblDanga) * DblIlto * IntChongto), 0, False, ""), 0), "#,###")
        ' Exactly one of 금액1 and 금액2 receives the amount and the other gets 0, so the pair always
        ' sums to 금액.
        If Trim(strGasan) = "1" Then '가산코드일때 금액1에 금액을 넣는다.
            mySelectedSheet.Cells(Row, mySelectedSheet.Columns("금액1").Index).Value = Format(DblKumak, "#,###")
            mySelectedSheet.Cells(Row, mySelectedSheet.Columns("금액2").Index).Value = 0
        Else
            mySelectedSheet.Cells(Row, mySelectedSheet.Columns("금액1").Index).Value = 0
            mySelectedSheet.Cells(Row, mySelectedSheet.Columns("금액2").Index).Value = Format(DblKumak, "#,###")
        End If

        mySelectedSheet = Nothing
    End Sub


    ''' <summary>
    ''' A right click on a body cell whose 코드 is non-empty opens mnuMenu; rows without a code get no
    ''' menu, so the menu's delete item cannot reach them. Clicks on column headers and left clicks
    ''' do nothing here.
    ''' </summary>
    Private Sub sprCode_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprCode.CellClick
        Dim mySelectedSheet As FarPoint.Win.Spread.SheetView
        Dim Bun As String = ""
        Dim Mok As String = ""

        If e.ColumnHeader = False Then
            If e.Button = MouseButtons.Right Then


                mySelectedSheet = sprCode.ActiveSheet


                With mySelectedSheet
                    If Trim(.Cells(e.Row, .Columns("코드").Index).Text) <> "" Then
                        Bun = Trim(.Cells(e.Row, .Columns("기본항").Index).Text)
                        Mok = Trim(.Cells(e.Row, .Columns("기본목").Index).Text)


                        ' Hidden first so that it shows only when the checks below match; when
                        ' dbYm is below the threshold it stays hidden, while mnuJabo keeps
                        ' whatever visibility it had from the previous click.
                        mnuMeonheo.Visible = False
                        ' This is a text comparison, which orders correctly only because both
                        ' sides are six-digit strings: "201401" >= "201307" is True, "201306" is
                        ' False.
                        If Trim(deR.dbYm) >= "201307" Then
                            Select Case Trim(Bun)
                                Case "01" '// 검체검사료
                                    Select Case Trim(Mok)
                                        ' Each 기본항/기본목 pair listed here enables the license item;
                                        ' any other pair leaves it hidden.
                                        Case "10", "14", "15", "20", "21", "24", "25", "33", "34", "50"
                                            mnuMeonheo.Visible = True
                                    End Select
                                Case "05" '// 영상진단료
                                    Select Case Trim(Mok)
                                        Case "16"
                                            mnuMeonheo.Visible = True
                                    End Select
                                Case "06", "07" '// 정신요법
                                    Select Case Trim(Mok)
                                        Case "12"
                                            mnuMeonheo.Visible = True
                                    End Select
                                Case "09" '재활
                                    Select Case Trim(Mok)
                                        Case "31"
                                            mnuMeonheo.Visible = True
                                    End Select
                            End Select

                            mnuJabo.Visible = False
                            ' The second item depends only on the record type, not on the clicked
                            ' row.
                            If Trim(scR.giR.Yuhyung) = "07" Then
                                mnuJabo.Visible = True
                            End If
                        End If

                        mnubSimsa.SetContextMenuEx(sprCode, mnuMenu)

                        mySelectedSheet = Nothing
                    End If
                End With

            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles Enter and Delete with fixed column positions 0 to 7, so reordering the grid's
    ''' columns changes which branch runs. On column 1 the typed code is normalized by NumFormat and
    ''' written back, then handed to ysCodeInsert. A False result clears the code cell; a True
    ''' result jumps to column 5. Columns 3 to 7 recompute the row and then advance, and column 7
    ''' wraps to the code column of the next row.
    ''' </summary>
    Private Sub sprCode_DialogKey(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.DialogKeyEventArgs) Handles sprCode.DialogKey
        Dim LastRow As Integer = 0
        Dim LastCol As Integer = 0
        Dim strSugaCode As String = ""

        Dim mySelectedSheet As FarPoint.Win.Spread.SheetView
        mySelectedSheet = sprCode.Sheets(0)
        LastRow = mySelectedSheet.ActiveRowIndex
        LastCol = mySelectedSheet.ActiveColumnIndex
        With mySelectedSheet
            Select Case e.KeyCode
                Case Keys.Enter
                    Select Case LastCol
                        ' Columns 0 and 2 hold no values that affect the amounts, so Enter only
                        ' steps to the next column.
                        Case 0, 2
                            .SetActiveCell(LastRow, LastCol + 1)
                        Case 1 '코드일때
                            strSugaCode = NumFormat(Trim(.Cells(LastRow, .Columns("코드").Index).Text))
                            If Trim(strSugaCode) = "" Then
                                Exit Sub
                            Else
                                .Cells(LastRow, .Columns("코드").Index).Value = strSugaCode
                                ' Unlike KeyDown, this call passes whether deR.dbYh is "H" as the
                                ' fifth argument.
                                If ysCodeInsert(Me, 0, strSugaCode, scR.giR.Yuhyung, (Trim(deR.dbYh) = "H"), False, False, False, 0, 0, 0, 0) = False Then
                                    .Cells(LastRow, .Columns("코드").Index).Text = ""
                                    Exit Sub
                                Else
                                    ' Skips columns 2 to 4 and lands on the daily-dose column, the
                                    ' first column that feeds kumakCalculate.
                                    .SetActiveCell(LastRow, 5)
                                End If
                            End If
                        Case 3
                            ' If a required cell is not numeric, kumakCalculate shows its message
                            ' and returns, but the cursor still moves on.
                            kumakCalculate(LastRow)
                            .SetActiveCell(LastRow, 5)
                        Case 4
                            kumakCalculate(LastRow)
                            .SetActiveCell(LastRow, 5) '일투여량
                        Case 5
                            kumakCalculate(LastRow)
                            .SetActiveCell(LastRow, 6) 'D
                        Case 6
                            kumakCalculate(LastRow)
                            .SetActiveCell(LastRow, 7) '총투
                        Case 7

                            kumakCalculate(LastRow)
                            ' Finishes the row and starts the next entry at its code column.
                            .SetActiveCell(LastRow + 1, 1) '코드
                    End Select
                Case Keys.Delete
                    ' Removes the whole active row at once, with no confirmation and no
                    ' recalculation of other rows.
                    Call deleteCodeOne(LastRow)
            End Select
        End With
        mySelectedSheet = Nothing
    End Sub


    ''' <summary>
    ''' Switches the input method to alphanumeric when the code column is entered, so codes are
    ''' typed as Latin characters; nothing switches it back when other columns are entered.
    ''' </summary>
    Private Sub sprCode_EnterCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EnterCellEventArgs) Handles sprCode.EnterCell
        Dim LastRow As Integer = 0
        Dim LastCol As Integer = 0
        Dim mySelectedSheet As FarPoint.Win.Spread.SheetView
        mySelectedSheet = sprCode.Sheets(0)
        LastCol = e.Column
        If LastCol = 1 Then
            sprCode.ImeMode = ImeMode.Alpha
        End If

        mySelectedSheet = Nothing

    End Sub

    ''' <summary>
    ''' Repeats the Enter and Delete handling of sprCode_DialogKey for key presses that arrive as
    ''' KeyDown, so changes to the column flow need to be made in both handlers.
    ''' </summary>
    Private Sub sprCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprCode.KeyDown

        Dim LastRow As Integer = 0
        Dim LastCol As Integer = 0
        Dim strSugaCode As String = ""

        Dim mySelectedSheet As FarPoint.Win.Spread.SheetView
        mySelectedSheet = sprCode.Sheets(0)
        LastRow = mySelectedSheet.ActiveRowIndex
        LastCol = mySelectedSheet.ActiveColumnIndex
        With mySelectedSheet
            Select Case e.KeyCode
                Case Keys.Enter
                    Select Case LastCol
                        Case 0, 2
                            .SetActiveCell(LastRow, LastCol + 1)
                        Case 1 '코드일때
                            strSugaCode = NumFormat(Trim(.Cells(LastRow, .Columns("코드").Index).Text))
                            If Trim(strSugaCode) = "" Then
                                Exit Sub
                            Else
                                .Cells(LastRow, .Columns("코드").Index).Value = strSugaCode
                                ' Here the fifth argument is always False, whereas DialogKey
                                ' derives it from deR.dbYh.
                                If ysCodeInsert(Me, 0, strSugaCode, scR.giR.Yuhyung, False, False, False, False, 0, 0, 0, 0) = False Then
                                    .Cells(LastRow, .Columns("코드").Index).Text = ""
                                    Exit Sub
                                Else
                                    .SetActiveCell(LastRow, 5)
                                End If
                            End If
                        Case 3
                            kumakCalculate(LastRow)
                            .SetActiveCell(LastRow, 5)
                        Case 4
                            kumakCalculate(LastRow)
                            .SetActiveCell(LastRow, 5) '일투여량
                        Case 5
                            kumakCalculate(LastRow)
                            .SetActiveCell(LastRow, 6) 'D
                        Case 6
                            kumakCalculate(LastRow)
                            .SetActiveCell(LastRow, 7) '총투
                        Case 7

                            kumakCalculate(LastRow)
                            .SetActiveCell(LastRow + 1, 1) '코드
                    End Select
                Case Keys.Delete
                    Call deleteCodeOne(LastRow)
            End Select
        End With
        mySelectedSheet = Nothing
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside the single-quoted MySQL
    ''' literals built below. For example, O'K\ becomes O''K\\. Appending "" turns Nothing into an
    ''' empty string first.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(Replace(value & "", "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Returns False when ysStopSeek rejects the code. When tHanbang is set, it returns True
    ''' without any lookup. Otherwise it rewrites the ByRef ysCode with the yr_rcode of the newest
    ''' ysrep row dated on or before Ymd, and leaves ysCode unchanged when there is no such row.
    ''' </summary>
    Function ysRepSeek(ByRef ysCode As String, ByVal Ymd As String, Optional tHanbang As Boolean = False, Optional notMessage As Boolean = False) As Boolean


        '// 사용중지 여부
        If ysStopSeek(ysCode, Ymd, tHanbang, notMessage) = False Then
            ysRepSeek = False
            Exit Function
        End If

        If tHanbang = True Then ysRepSeek = True : Exit Function

        '// 대표코드 변경여부
        Dim dRec As DataTable
        Dim strSql As String
        strSql = " SELECT yr_rcode"
        strSql = strSql & " FROM ysrep "
        strSql = strSql & " WHERE yr_code = '" & SqlText(ysCode) & "' "
        strSql = strSql & " AND yr_ymd <= '" & SqlText(Ymd) & "' "
        ' Newest date first, so Rows(0) below is the entry in force on Ymd. For example, rows
        ' dated 20200101 and 20230101 with Ymd 20220615 select the 20200101 row.
        strSql = strSql & " ORDER BY yr_ymd DESC "

        dRec = My_SELECT(myCon, strSql, WSREC.DBDir)
        If dRec.Rows.Count > 0 Then
            ysCode = Trim(dRec.Rows(0).Item("yr_rcode") & "")
        End If
        dRec = Nothing
        ysRepSeek = True
    End Function

    ''' <summary>
    ''' Fails when the code has no row in the table (without a message), or when ys_jungji is set
    ''' and not later than Ymd. In that second case a stop message with the optional ys_etc7 note is
    ''' shown, unless notMessage is set. In every other case it returns True.
    ''' </summary>
    Function ysStopSeek(ByVal ysCode As String, ByVal Ymd As String, Optional tHanbang As Boolean = False, Optional notMessage As Boolean = False) As Boolean


        Dim Jungji As String : Jungji = ""
        Dim Etc7 As String : Etc7 = ""
        Dim strSql As String : strSql = ""
        Dim dRec As DataTable = New DataTable
        Dim tName As String : tName = ""

        tName = "ys"
        ' The table name comes from only these two literals, never from caller input.
        If tHanbang = True Then tName = "hys"
        strSql = ""
        strSql = strSql & vbLf & "SELECT ys_jungji, ys_etc7"
        strSql = strSql & vbLf & "FROM " & tName & ""
        strSql = strSql & vbLf & "WHERE ys_code = '" & SqlText(ysCode) & "'"


        dRec = My_SELECT(myCon, strSql, WSREC.DBDir)
        If dRec.Rows.Count = 0 Then
            ysStopSeek = False
            Exit Function
        Else
            Jungji = Trim(dRec.Rows(0).Item("ys_jungji") & "")

            ' Compares trimmed date strings, so a stop date of "20230301" blocks a Ymd of
            ' "20230315" and also blocks "20230301" itself.
            If Trim(Jungji) <> "" And Trim(Jungji) <= Trim(Ymd) Then

                Etc7 = Trim(dRec.Rows(0).Item("ys_etc7") & "")
                If Trim(Etc7) <> "" Then
                    Etc7 = " 안내 : " & Etc7
                End If
                If notMessage = False Then
                    ' CInt requires ys_jungji to be numeric text; the mask then renders 20230301
                    ' as 2023년 03월 01일.
                    Msg("입력하신 코드(" & ysCode & ") 는 " & Format(CInt(Jungji), "0000년 00월 00일") & "에 사용중지되었습니다.!!" & vbCrLf & vbCrLf & Etc7, MessageBoxButtons.OK, 1, "")
                End If

                ysStopSeek = False
                Exit Function
            End If
        End If
        dRec = Nothing
        ysStopSeek = True

    End Function

    ''' <summary>
    ''' Appends one record as a new row after the last row holding data, and returns that row index
    ''' through sRow for the caller. Amounts are stored as "#,###" text, so zero values appear
    ''' blank. The leading cells are colored by 위탁구분.
    ''' </summary>
    Friend Sub gnSpreadInsert(ByVal gnR As cspCalculateStructure.clsCalculateStructure.gnRecord, Optional ByRef sRow As Integer = 0)

        Dim mySelectedSheet As FarPoint.Win.Spread.SheetView

        Dim NowRow As Integer = 0

        mySelectedSheet = sprCode.Sheets(0)

        With mySelectedSheet
            NowRow = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
            ' No is written only for a positive Dup; otherwise the cell stays empty.
            If gnR.Dup > 0 Then .Cells(NowRow, .Columns("No").Index).Value = gnR.Dup '// 리스트번호
            .Cells(NowRow, .Columns("코드").Index).Value = gnR.ysCode '//심사코드
            .Cells(NowRow, .Columns("명칭").Index).Value = gnR.Myung  '//명칭
            .Cells(NowRow, .Columns("예").Index).Value = gnR.Wecode  '//예세구분
            .Cells(NowRow, .Columns("단가").Index).Value = Format(gnR.Danga, "#,###")  '//단가
            .Cells(NowRow, .Columns("일투여량").Index).Value = gnR.Ilto  '//일투여량
            .Cells(NowRow, .Columns("D").Index).Value = gnR.Haesu  '//약제일수
            .Cells(NowRow, .Columns("총투").Index).Value = gnR.Chongto  '//총투여량
            .Cells(NowRow, .Columns("1회투약").Index).Value = gnR.Toyak  '//1회투약량
            .Cells(NowRow, .Columns("금액").Index).Value = Format(gnR.Kumak, "#,###")  '//금액
            .Cells(NowRow, .Columns("면허종류").Index).Value = gnR.Etc4  '//면허종류
            .Cells(NowRow, .Columns("면허번호").Index).Value = gnR.Etc5  '//면허번호
            ' 변경일자 and 검사일자 are written only when present. The three dates further down are always
            ' formatted, so an empty source still passes through myVal and the mask.
            If Trim(gnR.Ymd) <> "" Then .Cells(NowRow, .Columns("변경일자").Index).Value = Format(myVal(gnR.Ymd), "0000-00-00") '변경일자
            .Cells(NowRow, .Columns("위탁구분").Index).Value = gnR.sutakGu  '//위탁구분
            .Cells(NowRow, .Columns("위탁기관").Index).Value = gnR.Yoyangno  '//위탁기관
            If Trim(gnR.Gumymd) <> "" Then .Cells(NowRow, .Columns("검사일자").Index).Value = Format(myVal(gnR.Gumymd), "0000-00-00") '//검사일자
            .Cells(NowRow, .Columns("전산코드").Index).Value = gnR.yCode  '//전산코드
            .Cells(NowRow, .Columns("코드구분").Index).Value = gnR.Yakgu  '//코드구분
            .Cells(NowRow, .Columns("가산구분").Index).Value = gnR.Gasangu  '//가산구분
            .Cells(NowRow, .Columns("급여구분").Index).Value = gnR.Etc6  '//급여구분
            .Cells(NowRow, .Columns("예외구분").Index).Value = gnR.Yewe  '//예외구분
            .Cells(NowRow, .Columns("항").Index).Value = gnR.hCode  '//항
            .Cells(NowRow, .Columns("목").Index).Value = gnR.mCode  '//목
            .Cells(NowRow, .Columns("기본항").Index).Value = gnR.Etc1  '//기본항
            .Cells(NowRow, .Columns("기본목").Index).Value = gnR.Etc2  '//기본목
            .Cells(NowRow, .Columns("EDI항").Index).Value = gnR.ehCode  '//edi항
            .Cells(NowRow, .Columns("EDI목").Index).Value = gnR.emCode  '//edi목
            .Cells(NowRow, .Columns("서면항").Index).Value = gnR.shCode  '//서면항
            .Cells(NowRow, .Columns("서면목").Index).Value = gnR.smCode  '//서면목
            .Cells(NowRow, .Columns("금액1").Index).Value = Format(gnR.Kumak1, "#,###")  '//금액1
            .Cells(NowRow, .Columns("금액2").Index).Value = Format(gnR.Kumak2, "#,###")  '//금액2
            .Cells(NowRow, .Columns("상한차액").Index).Value = Format(gnR.drugMargin, "#,###")  '//상한차액
            .Cells(NowRow, .Columns("상한가").Index).Value = Format(gnR.mDanga, "#,###") '//상한금액
            .Cells(NowRow, .Columns("확인코드").Index).Value = gnR.whakCode  '//확인구분
            .Cells(NowRow, .Columns("준용식").Index).Value = gnR.Junyong  '//준용식
            ' When myVal yields the number 20240105, the mask produces "2024-01-05";
            ' spreadToStructureGn strips the hyphens again.
            .Cells(NowRow, .Columns("시작일자").Index).Value = Format(myVal(gnR.Symd), "0000-00-00")
            .Cells(NowRow, .Columns("종료일자").Index).Value = Format(myVal(gnR.Eymd), "0000-00-00")
            .Cells(NowRow, .Columns("적용일자").Index).Value = Format(myVal(gnR.Jkymd), "0000-00-00")
            ' The comparison is case-insensitive through UCase. L, T, K and P color columns 1 to 8
            ' as one block. Any other value colors columns 1 and 3 to 7 and whitens column 8,
            ' leaving column 2 as it was.
            Select Case UCase(gnR.sutakGu)
                Case "L"
                    .Cells(NowRow, 1, NowRow, 8).BackColor = Color.FromArgb(227, 254, 201)
                Case "T"
                    .Cells(NowRow, 1, NowRow, 8).BackColor = Color.FromArgb(201, 220, 254)
                Case "K"
                    .Cells(NowRow, 1, NowRow, 8).BackColor = Color.FromArgb(254, 216, 214)
                Case "P"
                    .Cells(NowRow, 1, NowRow, 8).BackColor = Color.FromArgb(236, 194, 254)
                Case Else
                    .Cells(NowRow, 1).BackColor = Color.LightCyan
                    .Cells(NowRow, 3, NowRow, 7).BackColor = Color.LightCyan
                    .Cells(NowRow, 8).BackColor = Color.White
            End Select
            sRow = NowRow

        End With
        mySelectedSheet = Nothing


    End Sub

    ''' <summary>
    ''' Rebuilds a gnRecord from one grid row, the reverse of gnSpreadInsert. It starts from
    ''' Initialize and the header fields of scR.giR. Numeric cells that fail IsNumeric become 0, and
    ''' date cells lose their hyphens.
    ''' </summary>
    Function spreadToStructureGn(ByVal Row As Integer, ByRef gnR As cspCalculateStructure.clsCalculateStructure.gnRecord) As Boolean

        gnR.Initialize()

        gnR.Week = scR.giR.Week
        gnR.Section = scR.giR.Section
        gnR.Saup = scR.giR.Saup
        gnR.Weibgu = scR.giR.Weibgu
        gnR.Chart = scR.giR.Chart
        gnR.Yuhyung = scR.giR.Yuhyung
        gnR.ackGubun = scR.giR.ackGubun
        gnR.Inymd = scR.giR.Inymd
        gnR.giDup = scR.giR.Dup
        gnR.Saupkiho = scR.giR.Saupkiho ' saupkiho
        gnR.yulAek = scR.giR.yulAek
        gnR.Sutak = scR.giR.Sutak

        Dim mySelectedSheet As FarPoint.Win.Spread.SheetView
        mySelectedSheet = sprCode.Sheets(0)
        With mySelectedSheet
            gnR.ysCode = Trim(.Cells(Row, .Columns("코드").Index).Value)
            ' A row without a code returns False, with gnR already reset and holding only the
            ' header fields, so callers must check the result before using it.
            If Trim(gnR.ysCode) = "" Then spreadToStructureGn = False : Exit Function
            gnR.Myung = Trim(.Cells(Row, .Columns("명칭").Index).Value)
            gnR.Wecode = Trim(.Cells(Row, .Columns("예").Index).Value)


            gnR.Danga = 0
            ' Formatted text such as "1,250" passes IsNumeric and converts to 1250; a blank cell
            ' left by a zero amount falls back to 0.
            If IsNumeric(.Cells(Row, .Columns("단가").Index).Value) = True Then gnR.Danga = .Cells(Row, .Columns("단가").Index).Value


            gnR.Ilto = 0
            If IsNumeric(.Cells(Row, .Columns("일투여량").Index).Value) = True Then gnR.Ilto = .Cells(Row, .Columns("일투여량").Index).Value

            gnR.Haesu = 0
            If IsNumeric(.Cells(Row, .Columns("D").Index).Value) = True Then gnR.Haesu = .Cells(Row, .Columns("D").Index).Value


            gnR.Chongto = 0

            If IsNumeric(.Cells(Row, .Columns("총투").Index).Value) = True Then gnR.Chongto = .Cells(Row, .Columns("총투").Index).Value


            gnR.Toyak = 0
            If IsNumeric(.Cells(Row, .Columns("1회투약").Index).Value) = True Then gnR.Toyak = .Cells(Row, .Columns("1회투약").Index).Value

            gnR.Kumak = 0
            If IsNumeric(.Cells(Row, .Columns("금액").Index).Value) = True Then gnR.Kumak = .Cells(Row, .Columns("금액").Index).Value

            gnR.Etc4 = Trim(.Cells(Row, .Columns("면허종류").Index).Value)
            gnR.Etc5 = Trim(.Cells(Row, .Columns("면허번호").Index).Value)

            gnR.Ymd = Replace(.Cells(Row, .Columns("변경일자").Index).Value, "-", "")


            gnR.sutakGu = Trim(.Cells(Row, .Columns("위탁구분").Index).Value)
            gnR.Yoyangno = Trim(.Cells(Row, .Columns("위탁기관").Index).Value)
            gnR.Gumymd = Replace(.Cells(Row, .Columns("검사일자").Index).Value, "-", "")


            ' These code fields are copied as they are, without the Trim applied to the text
            ' fields above.
            gnR.yCode = .Cells(Row, .Columns("전산코드").Index).Value
            gnR.Yakgu = .Cells(Row, .Columns("코드구분").Index).Value
            gnR.Gasangu = .Cells(Row, .Columns("가산구분").Index).Value
            gnR.Etc6 = .Cells(Row, .Columns("급여구분").Index).Value
            gnR.Yewe = .Cells(Row, .Columns("예외구분").Index).Value
            gnR.hCode = .Cells(Row, .Columns("항").Index).Value
            gnR.mCode = .Cells(Row, .Columns("목").Index).Value
            gnR.Etc1 = .Cells(Row, .Columns("기본항").Index).Value
            gnR.Etc2 = .Cells(Row, .Columns("기본목").Index).Value
            gnR.ehCode = .Cells(Row, .Columns("EDI항").Index).Value
            gnR.emCode = .Cells(Row, .Columns("EDI목").Index).Value
            gnR.shCode = .Cells(Row, .Columns("서면항").Index).Value
            gnR.smCode = .Cells(Row, .Columns("서면목").Index).Value

            gnR.Kumak1 = 0
            If IsNumeric(.Cells(Row, .Columns("금액1").Index).Value) = True Then gnR.Kumak1 = .Cells(Row, .Columns("금액1").Index).Value
            gnR.Kumak2 = 0
            If IsNumeric(.Cells(Row, .Columns("금액2").Index).Value) = True Then gnR.Kumak2 = .Cells(Row, .Columns("금액2").Index).Value
            gnR.drugMargin = 0
            If IsNumeric(.Cells(Row, .Columns("상한차액").Index).Value) = True Then gnR.drugMargin = .Cells(Row, .Columns("상한차액").Index).Value

            gnR.mDanga = 0
            If IsNumeric(.Cells(Row, .Columns("상한가").Index).Value) = True Then gnR.mDanga = .Cells(Row, .Columns("상한가").Index).Value

            gnR.whakCode = .Cells(Row, .Columns("확인코드").Index).Value  '//확인구분
            gnR.Junyong = .Cells(Row, .Columns("준용식").Index).Value  '//준용식

            gnR.Symd = Replace(.Cells(Row, .Columns("시작일자").Index).Value, "-", "")

            gnR.Eymd = Replace(.Cells(Row, .Columns("종료일자").Index).Value, "-", "")

            gnR.Jkymd = Replace(.Cells(Row, .Columns("적용일자").Index).Value, "-", "")


        End With

        mySelectedSheet = Nothing
        spreadToStructureGn = True
    End Function
    ''' <summary>
    ''' Runs the license exchange for whichever row is active, which is the row that was
    ''' right-clicked when the menu opened.
    ''' </summary>
    Private Sub mnuMeonheo_Click(sender As Object, e As EventArgs) Handles mnuMeonheo.Click
        Dim mySelectedSheet As FarPoint.Win.Spread.SheetView
        mySelectedSheet = sprCode.Sheets(0)
        Call licenseConvShow(mySelectedSheet.ActiveRowIndex)

        mySelectedSheet = Nothing
    End Sub

    ''' <summary>
    ''' Reads the row's 기본항, 기본목, 시작일자 (without hyphens) and license cells, then calls
    ''' LicenseExchange on ClsExchange obtained from cspExchange.dll through DllReflection. When the
    ''' call returns True, whatever strPrtMyung and strMsg hold afterwards replaces 면허종류 and 면허번호;
    ''' when it returns False, the row is unchanged.
    ''' </summary>
    Private Sub licenseConvShow(ByVal Row As Integer)
        Dim Bun As String
        Dim Mok As String
        Dim YmdYmd As String
        Dim MenhuGu As String
        Dim MenhuNo As String
        Dim strPrtMyung As String
        Dim strMsg As String
        Dim OutYear As String


        Bun = "" : Mok = ""
        YmdYmd = ""
        MenhuGu = "" : MenhuNo = ""
        strPrtMyung = "" : strMsg = ""
        OutYear = ""

        Dim mySelectedSheet As FarPoint.Win.Spread.SheetView
        mySelectedSheet = sprCode.Sheets(0)

        With mySelectedSheet
            Bun = Trim(.Cells(Row, .Columns("기본항").Index).Text)
            Mok = Trim(.Cells(Row, .Columns("기본목").Index).Text)

            YmdYmd = Replace(Trim(.Cells(Row, .Columns("시작일자").Index).Text), "-", "")

            MenhuGu = Trim(.Cells(Row, .Columns("면허종류").Index).Text)
            MenhuNo = Trim(.Cells(Row, .Columns("면허번호").Index).Text)
        End With
        mySelectedSheet = Nothing


        OutYear = ""
        ' OutYear is "6" only for 01/50 and "7" only for 06 or 07 with 12; every other pair that
        ' shows the menu item, such as 01/10, passes an empty OutYear.
        Select Case UCase(Bun)
            Case "01"
                Select Case Trim(Mok)
                    Case "50"
                        OutYear = "6"
                End Select
            Case "06", "07"
                Select Case Trim(Mok)
                    Case "12"
                        OutYear = "7"
                End Select

        End Select

        If DllReflection("cspExchange.dll", "ClsExchange").LicenseExchange(myCon, YmdYmd, MenhuGu, MenhuNo, strPrtMyung, strMsg, cUsrR, UCase(deR.dbYh) = "H", OutYear) Then
            mySelectedSheet = sprCode.Sheets(0)
            With mySelectedSheet
                .Cells(Row, .Columns("면허종류").Index).Value = Trim(strPrtMyung)
                .Cells(Row, .Columns("면허번호").Index).Value = Trim(strMsg)
            End With
            mySelectedSheet = Nothing
        End If
    End Sub

    Private Sub mnuDelete_Click(sender As Object, e As EventArgs) Handles mnuDelete.Click
        Dim mySelectedSheet As FarPoint.Win.Spread.SheetView
        mySelectedSheet = sprCode.Sheets(0)
        Dim ActiveRow As Integer = mySelectedSheet.ActiveRowIndex
        Call deleteCodeOne(ActiveRow)
        mySelectedSheet = Nothing
    End Sub

    ''' <summary>
    ''' Removes the row outright, so the rows below shift up one index; no amounts are recomputed
    ''' and no other state is updated here.
    ''' </summary>
    Private Sub deleteCodeOne(ByVal Row As Integer)
        Dim mySelectedSheet As FarPoint.Win.Spread.SheetView
        mySelectedSheet = sprCode.Sheets(0)
        With mySelectedSheet
            .RemoveRows(Row, 1)
        End With
        mySelectedSheet = Nothing

    End Sub
End Class
