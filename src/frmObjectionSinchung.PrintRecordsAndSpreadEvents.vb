' Holds the print-record structures and the event handlers for the request list, the entry sheet
' and the search controls. Double-clicking a request row takes the key from column 0 and passes it
' to DataRowsAdd, DataDisplay and, for the "op" table, Gaesan. On the entry sheet, LeaveCell and
' DialogKey look up the cells tagged "순번" and "기준" each time and act only on rows between them,
' growing row heights and adding rows. The search button and the Enter key call DataQuery with the
' chosen search type.
Option Explicit On
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports System.Windows.Forms.Control
Imports VB = Microsoft.VisualBasic
Imports FarPoint.Win.Spread.Model

Partial Public Class frmObjectionSinchung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One detail line for printing. Initialize resets every member to zero, an empty string or
    ''' False, so callers should run it before filling a fresh value.
    ''' </summary>
    Private Structure objectionPrtSubRecord
        Public sCellDup As Integer
        Public sCellMilyun As String
        Public sCellSuname As String
        Public sCellWeibgu As String
        Public sCellKumak1 As Double
        Public sCellKumak2 As Double
        Public sCellJulNum As String
        Public sCellSayuCode As String
        Public sCellSayu As String
        Public sCellGyobu As String
        Public sCellChumbu As String
        Public beginLine As Boolean
        Public Sub Initialize()
            sCellDup = 0
            sCellMilyun = ""
            sCellSuname = ""
            sCellWeibgu = ""
            sCellKumak1 = 0
            sCellKumak2 = 0
            sCellJulNum = ""
            sCellSayu = ""
            sCellSayuCode = ""
            sCellGyobu = ""
            sCellChumbu = ""
            beginLine = False
        End Sub
    End Structure

    ''' <summary>
    ''' Print state for one objection: header strings, paging counters (page, next line, remaining
    ''' lines, max page), and arrays of detail columns alongside an array of objectionPrtSubRecord.
    ''' </summary>
    Private Structure ObjectionPrtRecord
        Public sCellMyung As String
        Public sCellKiho As String
        Public sCellGunsuTotal As String
        Public sCellBiyongTotal As String

        Public sCellSinchungin As String
        Public sCellTel As String
        Public sCellAddress As String

        Public txtNum As String
        Public sCellSaup As String
        Public sCellJinPart As String
        Public sCellJupNum As String
        Public sCellMcNum As String
        Public sCellSChasu As String
        Public sCellTYmd As String
        Public sCellTurnNum As String
        Public sCellYY As String
        Public sCellMM As String
        Public sCellDD As String
        Public sCellDansunSimsa As String
        Public sCellMedicalSimsa As String
        Public sCellKijun As String
        Public sCellHang1 As String
        Public sCellHang2 As String
        Public sCellI As String
        Public sCellObjection As String
        Public sCellGunsu As String
        Public sCellBiyong As String
        Public sCellBunryu As String
        Public sCellSimpyeong As String
        Public sCellJu1 As String
        Public sCellJu2 As String
        Public sCellJu3 As String

        Public PrtPage As Integer
        Public NextIndex As Integer
        Public Sayu() As String
        Public SayuCnt As Integer
        Public KijunCnt As Integer
        Public SaveCnt As Integer
        Public NextLine As Integer
        Public RemainLine As Integer
        Public NextArray As Integer
        Public nowPage As Integer
        Public MaxPage As Integer
        Public LineEnd As Boolean
        Public sCellDup() As Integer
        Public sCellMilyun() As String
        Public sCellSuname() As String
        Public sCellWeibgu() As String
        Public sCellKumak1() As Double
        Public sCellKumak2() As Double
        Public sCellJulNum() As String
        Public sCellSayuCode() As String
        Public sCellSayu() As String
        Public sCellGyobu() As String
        Public sCellChumbu() As String
        Public opsR() As objectionPrtSubRecord

        ''' <summary>
        ''' Clears the header strings and counters and resizes every array to one element. Any
        ''' earlier array contents are dropped, so call it only when starting a new record.
        ''' </summary>
        Public Sub Initialize()
            sCellMyung = ""
            sCellKiho = ""
            sCellGunsuTotal = ""
            sCellBiyongTotal = ""
            sCellSinchungin = ""
            sCellTel = ""
            sCellAddress = ""
            txtNum = ""
            sCellSaup = ""
            sCellJinPart = ""
            sCellJupNum = ""
            sCellMcNum = ""
            sCellSChasu = ""
            sCellTYmd = ""
            sCellTurnNum = ""
            sCellYY = ""
            sCellMM = ""
            sCellDD = ""
            sCellDansunSimsa = ""
            sCellMedicalSimsa = ""
            sCellKijun = ""
            sCellHang1 = ""
            sCellHang2 = ""
            sCellI = ""
            sCellObjection = ""
            sCellGunsu = ""
            sCellBiyong = ""
            sCellBunryu = ""
            sCellSimpyeong = ""
            sCellJu1 = ""
            sCellJu2 = ""
            sCellJu3 = ""

            PrtPage = 0
            NextIndex = 0
            ' ReDim (0) gives a one-element array at index 0, not an empty one, so code that
            ' counts lines must use SayuCnt and the other counters rather than array length.
            ReDim Sayu(0)
            SayuCnt = 0
            KijunCnt = 0
            SaveCnt = 0
            NextLine = 0
            RemainLine = 0
            NextArray = 0
            nowPage = 0
            MaxPage = 0
            LineEnd = False
            ReDim sCellDup(0)
            ReDim sCellMilyun(0)
            ReDim sCellSuname(0)
            ReDim sCellWeibgu(0)
            ReDim sCellKumak1(0)
            ReDim sCellKumak2(0)
            ReDim sCellJulNum(0)
            ReDim sCellSayuCode(0)
            ReDim sCellSayu(0)
            ReDim sCellGyobu(0)
            ReDim sCellChumbu(0)
            ReDim opsR(0)
        End Sub
    End Structure

    Private Sub SprReq_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles SprReq.CellDoubleClick
        ' Buttons stay disabled until loading finishes. If the selected key is blank, the method
        ' leaves without re-enabling them.
        ButtonEnable(False)
        DataRowClear()

        With SprReq.Sheets(0)
            ' Column 0 of the active row holds the key. It goes into the form-level RowSelect,
            ' which the later calls receive.
            RowSelect = .Cells(.ActiveRowIndex, 0).Value
        End With

        If Trim(RowSelect) <> "" Then
            DataRowsAdd(RowSelect)
            DataDisplay(RowSelect) '--> 반려/대기/복원 뒷단에서 버튼속성 바뀌기 때문에 뒷단에서 enable처리 

            ' Gaesan runs only when the load was not cancelled and the current table, after
            ' trimming, is "op".
            If SearchCancel = False Then
                If Trim(sTbl) = "op" Then
                    Gaesan(RowSelect)
                End If
            End If

            ButtonEnable(True)
        End If
    End Sub

    Private Sub Spr2_LeaveCell(sender As Object, e As LeaveCellEventArgs) Handles Spr.LeaveCell
        Dim R As Integer
        Dim C As Integer

        With Me.Spr.Sheets(nSheet)
            R = .ActiveRowIndex : C = .ActiveColumnIndex

            ' The tagged cells are fetched again on each event, so the row bounds follow any rows
            ' inserted since the last lookup.
            sCellTurnNum = .GetCellFromTag(Nothing, "순번")
            sCellKijun = .GetCellFromTag(Nothing, "기준")

            ' Acts only in columns 9 or 11, and only on rows from two below the "순번" row up to the
            ' row before "기준". Example: "순번" on row 5 and "기준" on row 12 gives rows 7 to 11.
            If (C = 9 Or C = 11) AndAlso ((R > sCellTurnNum.Row.Index + 1) And (R < sCellKijun.Row.Index)) Then
                ' The left cell's row (e.Row) is resized to fit its content, which may differ from
                ' the active row R.
                .Rows(e.Row).Height = .GetPreferredRowHeight(e.Row)

                ' When the last entry row before "기준" (row 11 in the example) gets a value, one
                ' row is added so there is always a blank line to type into.
                If R = sCellKijun.Row.Index - 1 And .Cells(R, C).Value <> "" Then
                    Call RowAdd(1) ' 후문 자동추가 
                End If
            End If

        End With
    End Sub

    Private Sub Spr_ComboCloseUp(sender As Object, e As EditorNotifyEventArgs) Handles Spr.ComboCloseUp
        Dim sSaupValue As String

        With Me.Spr.Sheets(nSheet)
            sSaupValue = .Cells(sCellSaup.Row.Index, sCellSaup.Column.Index).Value
            ' SaupQuery runs only for the four listed combo values. Any other choice leaves the
            ' sheet unchanged.
            If sCellSaup.Value = "01 사업자" Or sCellSaup.Value = "02 사업자" Or sCellSaup.Value = "03 사업자" Or sCellSaup.Value = "04 사업자" Then
                Call SaupQuery()
            End If
        End With
    End Sub

    Private Sub Spr2_DialogKey(sender As Object, e As DialogKeyEventArgs) Handles Spr.DialogKey
        Dim R As Integer
        Dim C As Integer

        With Me.Spr.Sheets(nSheet)
            R = .ActiveRowIndex : C = .ActiveColumnIndex

            sCellTurnNum = .GetCellFromTag(Nothing, "순번")
            sCellKijun = .GetCellFromTag(Nothing, "기준")

            Select Case e.KeyCode
                Case System.Windows.Forms.Keys.Tab
                    ' Unlike LeaveCell, this checks columns 8 or 10 and starts one row right after
                    ' "순번". With "순번" on row 5, row 6 counts here but not there.
                    If (C = 8 Or C = 10) AndAlso (R > sCellTurnNum.Row.Index And R < sCellKijun.Row.Index) Then
                        ' Height is only raised to 100, never lowered, so rows already taller keep
                        ' their size.
                        If CInt(.Rows(R).Height) < 100 Then
                            .Rows(R).Height = 100
                        End If
                    End If

                Case System.Windows.Forms.Keys.Return
                    ' Enter moves one column right in the listed columns. In column 23 it wraps to
                    ' column 0 of the next row. In any other column Enter is not handled here.
                    Select Case C
                        Case 0, 1, 2, 5, 7
                            .SetActiveCell(R, C + 1)
                        Case 21, 22
                            .SetActiveCell(R, C + 1)
                        Case 8, 10
                            ' In columns 8 and 10, outside the tagged row range, Enter does
                            ' nothing here, so the cursor does not move.
                            If R > sCellTurnNum.Row.Index And R < sCellKijun.Row.Index Then
                                If CInt(.Rows(R).Height) < 100 Then
                                    .Rows(R).Height = 100
                                End If
                                .SetActiveCell(R, C + 1)
                            End If
                        Case 23
                            .SetActiveCell(R + 1, 0)
                    End Select
            End Select

        End With
    End Sub

    Private Sub BtnType_Click(sender As Object, e As EventArgs) Handles BtnType.Click
        Dim tmpNum As Double

        ' An empty search box runs an unfiltered query, whatever search type is chosen.
        If TxtType.Text = "" Then
            Call DataQuery("") ' 자료 조회 
            Exit Sub
        End If

        If Me.ComType.Text = "문서번호" Then
            ' Val reads the leading digits and Format pads to eight places. Example: "123" becomes
            ' "00000123", "12ab" becomes "00000012", and text with no leading digit becomes
            ' "00000000".
            tmpNum = Val(TxtType.Text)
            TxtType.Text = Format(tmpNum, "00000000")
            Call DataQuery("문서번호") ' 자료 조회 
            Exit Sub
        End If
        ' Each other search type passes its own label to DataQuery unchanged. If ComType text
        ' matches no label, no query runs.
        If Me.ComType.Text = "접수번호" Then
            Call DataQuery("접수번호") ' 자료 조회
            Exit Sub
        End If
        If Me.ComType.Text = "묶음번호" Then
            Call DataQuery("묶음번호") ' 자료 조회 
            Exit Sub
        End If
        If Me.ComType.Text = "심사차수" Then
            Call DataQuery("심사차수") ' 자료 조회 
            Exit Sub
        End If
        If Me.ComType.Text = "통보일자" Then
            Call DataQuery("통보일자") ' 자료 조회 
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Repeats BtnType_Click's dispatch when Enter is pressed, so any change to the search types
    ''' must be made in both places.
    ''' </summary>
    Private Sub TxtType_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtType.KeyDown
        Dim tmpNum As Double

        If e.KeyCode = Keys.Return Then
            If TxtType.Text = "" Then
                Call DataQuery("") ' 자료 조회 
                Exit Sub
            End If

            If Me.ComType.Text = "문서번호" Then
                tmpNum = Val(TxtType.Text)
                TxtType.Text = Format(tmpNum, "00000000")
                Call DataQuery("문서번호") ' 자료 조회 
                Exit Sub
            End If
            If Me.ComType.Text = "접수번호" Then
                Call DataQuery("접수번호") ' 자료 조회 
                Exit Sub
            End If
            If Me.ComType.Text = "묶음번호" Then
                Call DataQuery("묶음번호") ' 자료 조회 
                Exit Sub
            End If
            If Me.ComType.Text = "심사차수" Then
                Call DataQuery("심사차수") ' 자료 조회 
                Exit Sub
            End If
            If Me.ComType.Text = "통보일자" Then
                Call DataQuery("통보일자") ' 자료 조회 
                Exit Sub
            End If
        End If


    End Sub


End Class
