' Drives the row check boxes and quick search on sheet 1 of the sprDataMove grid, where column 0
' holds each row's check state. Header clicks, body clicks and the context-menu handlers all end
' in RowChecked, either directly, over the selected block, or over every row. Each row's Tag
' carries its flags: for inpatient moves (MovR.Weibgu = "입원") it is a boxed IbwonRecord, and
' otherwise a string whose first character is read as SimChk and second as GumChk. Pressing Enter
' in the chart or name box zero-pads numeric input and seeks the matching grid column.
Imports cspControls.clsControls
Imports cspModCommon.modCommon
Imports cspModCommon.clsJijum
Imports cspRefInterface.Interfaces
Imports cspVarSetup.VarSet2
Imports cspModComSpread.modComSpread
Imports cspModComRecord.clsComRecord
Imports cspModels.Models
Imports ComPublic.clsPublic


Partial Public Class frmDataMove
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 청구정보 조회
    ''' </summary>
    Public Structure MoveRecord
        Dim Saup As String
        Dim Weibgu As String
        Dim ChartAll As Boolean
        Dim sChart As String
        Dim eChart As String
        Dim Yuh As String
        Dim sYmd As String
        Dim eYmd As String
        Dim MoveNot As Boolean
        Dim Chamgo As String
        Dim dbJDbName As String
        Dim dbGDbName As String
        Dim Ym As String
        Dim Hanbang As Boolean
        ''' <summary>
        ''' Resets every field to an empty string or False, so a reused record carries no criteria
        ''' from an earlier query.
        ''' </summary>
        Public Sub Initialize()
            Saup = ""
            Weibgu = ""
            ChartAll = False
            sChart = ""
            eChart = ""
            Yuh = ""
            sYmd = ""
            eYmd = ""
            MoveNot = False
            Chamgo = ""
            dbJDbName = ""
            dbGDbName = ""
            Ym = ""
            Hanbang = False

        End Sub
    End Structure
    ''' <summary>
    ''' 입원 정보
    ''' </summary>
    Public Structure IbwonRecord
        Dim Chart As String
        Dim IbYmd As String
        Dim IbTime As String
        Dim Saup As String
        Dim Jinchal As String
        Dim Chojae As String
        Dim ToyakIlsu As String
        Dim Tetime As String
        Dim BsCode As String
        Dim Chamoney As String
        Dim Sikdae As String
        Dim Doload As String
        Dim IbLoad As String
        Dim Chamgo As String
        Dim Gongsang As String
        Dim Gongjae As String
        Dim DrgCode As String
        Dim Yuhyung As String
        Dim chungYmd As String
        Dim Teymd As String
        Dim Startymd As String
        Dim Endymd As String
        Dim Jabo As String
        Dim JaboYn As String
        Dim Kwamok As String
        Dim Gubun As String
        Dim IbwonIlsu As Integer
        Dim Suname As String
        ''' <summary>
        ''' Read by RowAllChecked: when MovR.MoveNot is True, rows whose value is "1" are skipped in
        ''' both check and uncheck.
        ''' </summary>
        Dim SimChk As String '//여부
        ''' <summary>
        ''' Read by mnuNotCheckSelect: rows whose value is "1" are left as they are.
        ''' </summary>
        Dim GumChk As String ' 포함인식(비급여)
    End Structure
    Private Sub sprDataMove_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprDataMove.CellClick
        ' A right-click on header column 1 shows only the chart box and on column 2 only the name
        ' box, so at most one search box is visible at a time.
        If e.Button = MouseButtons.Right Then
            If e.ColumnHeader = True Then
                Select Case e.Column
                    Case 1
                        txtChart.Visible = True
                        txtChart.Focus()
                        txtSuname.Visible = False
                    Case 2
                        txtChart.Visible = False
                        txtSuname.Visible = True
                        txtSuname.Focus()
                End Select
            Else
                mnuMove.SetContextMenuEx(sprDataMove, mnuSelectMenu)
            End If
        Else
            If e.ColumnHeader = True Then
                Select Case e.Column
                    Case 0
                        ' The header label stores the toggle state: with "C" the click checks all
                        ' rows and sets "U", and the next click unchecks all rows and sets "C"
                        ' again.
                        If sprDataMove.Sheets(1).Columns(e.Column).Label = "C" Then
                            RowAllChecked(True)
                            sprDataMove.Sheets(1).Columns(e.Column).Label = "U"
                        Else
                            RowAllChecked(False)
                            sprDataMove.Sheets(1).Columns(e.Column).Label = "C"
                        End If
                End Select
            Else
                Select Case e.Column
                    Case 0
                        ' Flips the clicked row's current check value.
                        RowChecked(e.Row, Not sprDataMove.Sheets(1).Cells(e.Row, 0).Value)
                End Select

            End If
        End If
    End Sub

    Private Sub mnuSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSelect.Click
        With sprDataMove.Sheets(1)
            blockChecked(True)
        End With
    End Sub

    Private Sub RowChecked(ByVal Row As Integer, ByVal nChecked As Boolean)
        With sprDataMove.Sheets(1)
            .Cells(Row, 0).Value = nChecked
        End With
    End Sub

    Private Sub blockChecked(ByVal nChecked As Boolean)
        Dim i As Integer = 0
        With sprDataMove.Sheets(1)
            For i = 0 To .RowCount - 1
                ' A row counts only when its column-0 cell lies inside the selection, so a block
                ' selected only in other columns changes nothing.
                If .IsSelected(i, 0) = True Then
                    RowChecked(i, nChecked)
                End If
            Next
        End With
    End Sub

    Private Sub mnuDeSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeSelect.Click
        With sprDataMove.Sheets(1)
            blockChecked(False)
        End With
    End Sub

    Private Sub mnuSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click
        RowAllChecked(True)
    End Sub

    Private Sub RowAllChecked(ByVal nChecked As Boolean)
        Dim i As Integer = 0
        Dim SimChk As String = "0"
        With sprDataMove.Sheets(1)
            For i = 0 To .RowCount - 1
                ' The Tag is cast to IbwonRecord only for inpatient moves, so inpatient rows must
                ' hold that structure in their Tag.
                If MovR.Weibgu = "입원" Then
                    Dim iRec0 As IbwonRecord = DirectCast(.Rows(i).Tag, IbwonRecord)
                    SimChk = iRec0.SimChk
                Else
                    SimChk = Strings.Left(.Rows(i).Tag, 1)
                End If
                If MovR.Weibgu = "입원" Then
                    ' Example: with MoveNot True, an inpatient row whose SimChk is "1" keeps its
                    ' check state while all other rows change. Outpatient rows always change,
                    ' whatever their Tag's first character.
                    If MovR.MoveNot = True AndAlso SimChk = "1" Then
                        '//No progress code
                    Else
                        RowChecked(i, nChecked)
                    End If
                Else
                    RowChecked(i, nChecked)
                End If
            Next
        End With
    End Sub

    Private Sub mnuDeSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeSelectAll.Click
        RowAllChecked(False)
    End Sub

    Private Sub mnuNotCheckSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNotCheckSelect.Click
        Dim i As Integer = 0
        Dim GumChk As String = "0"
        With sprDataMove.Sheets(1)
            For i = 0 To .RowCount - 1
                If MovR.Weibgu = "입원" Then
                    Dim iRec0 As IbwonRecord = DirectCast(.Rows(i).Tag, IbwonRecord)
                    GumChk = iRec0.GumChk
                Else
                    ' The second character of the Tag string is the flag, so a Tag of "01" yields
                    ' GumChk "1".
                    GumChk = Mid(.Rows(i).Tag, 2, 1)
                    If GumChk = "0" Then
                        Dim SimChk As String = Strings.Left(.Rows(i).Tag, 1)
                    End If
                End If
                ' Rows flagged "1" are skipped and every other row is checked. This handler only
                ' checks rows, so rows that are already checked stay checked.
                If GumChk = "1" Then

                Else
                    RowChecked(i, True) '//일치
                End If
            Next
        End With
    End Sub

    Private Sub sprDataMove_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprDataMove.CellDoubleClick

    End Sub

    Private Sub txtSuname_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSuname.KeyDown
        Dim sname As String

        Select Case e.KeyCode
            Case Keys.Enter
                sname = Trim(txtSuname.Text)
                If Trim(sname) <> "" Then
                    If IsNumeric(sname) Then
                        ' Numeric input is padded to eight digits, so "123" becomes "00000123"
                        ' before the search. Non-numeric input is searched as typed.
                        sname = Format(Val(sname), "00000000")
                    End If
                    ' Searches column 2 of the grid. The box is cleared and hidden only after a
                    ' non-blank entry, so pressing Enter on a blank box leaves it open.
                    SpreadSeek(sprDataMove, 2, sname, False, False)
                    txtSuname.Text = ""
                    txtSuname.Visible = False
                End If
        End Select
    End Sub

    Private Sub txtChart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtChart.KeyDown
        Dim sChart As String

        Select Case e.KeyCode
            Case Keys.Enter
                sChart = Trim(txtChart.Text)
                If Trim(sChart) <> "" Then
                    If IsNumeric(sChart) Then
                        ' Uses the same eight-digit padding as the name search, so "45" is
                        ' searched as "00000045".
                        sChart = Format(Val(sChart), "00000000")
                    End If
                    ' Searches column 1, the column whose header right-click opens this box.
                    SpreadSeek(sprDataMove, 1, sChart, False, False)
                    txtChart.Text = ""
                    txtChart.Visible = False
                End If
        End Select
    End Sub
End Class
