' Prints a set of adjustment-related spreadsheet sections, numbered "01" to "07", either all at
' once or one picked in cmbJogun. Each section has a loader function (F0202Load to F0209Load) that
' fills a sheet of sprF and returns True when it found data; F020Print then prints that sheet
' under the section code. Sheets(1) is shared by sections 03, 04 and 05, so each of them must be
' loaded straight before it is printed. sprReSet rebuilds the column layout of Sheets(1) for the
' table name it is given.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports cspModCommon

Partial Public Class frmEDIBohumSimsaPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Text boxes declared WithEvents so their events can be bound with Handles clauses, and Public
    ''' so code outside this class can reach them.
    ''' </summary>
    Public WithEvents lblTYmd As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents lblJupsuNum As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents lblYoyangKiho As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents lblSnum As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents lblSChasu As DevComponents.DotNetBar.Controls.TextBoxX

    ''' <summary>
    ''' While "print all" is checked the section combo is disabled, since PrintSection then ignores
    ''' its selection.
    ''' </summary>
    Private Sub chkAll_Click(sender As Object, e As EventArgs) Handles chkAll.Click
        If chkAll.CheckState = CheckState.Checked Then
            cmbJogun.Enabled = False
        Else
            cmbJogun.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reloads section 03 into Sheets(1) and warns when the loader reports no data; it prints
    ''' nothing itself.
    ''' </summary>
    Private Sub chkBul_Click(sender As Object, e As EventArgs) Handles chkBul.Click
        If F0203Load() = False Then
            Call Msg("데이타가 없습니다.!!!")
            Exit Sub
        End If
    End Sub

    Private Sub cmbJogun_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbJogun.SelectedIndexChanged
        ' FormLoad guards against the combo firing during setup; printing also needs "print all"
        ' to be unchecked, so changing the selection starts the single-section print at once.
        If FormLoad = True Then
            If chkAll.CheckState = CheckState.Unchecked Then
                JogunPrint()
            End If
        End If
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        '조정서출력
        PrintSection()
    End Sub

    ''' <summary>
    ''' The print button's path: the "print all" checkbox decides between the full run and the
    ''' single section chosen in cmbJogun.
    ''' </summary>
    Private Sub PrintSection()
        If chkAll.CheckState = CheckState.Checked Then
            ' Any answer other than No goes ahead, so only an explicit No cancels the full run.
            If Msg("전체출력하시겠습니까", MessageBoxButtons.YesNo) <> DialogResult.No Then
                ' Sections run in fixed order 01 to 07, and one whose loader returns False is
                ' skipped without a message. Sheets(1) receives 03, 04 and 05 in turn, so each
                ' load must be followed by its print before the next load overwrites it.
                If F0204Load() = True Then
                    Call F020Print(sprF.Sheets(2), "01")
                End If

                If F0202Load() = True Then
                    Call F020Print(sprF.Sheets(0), "02")
                End If

                If F0203Load() = True Then
                    Call F020Print(sprF.Sheets(1), "03")
                End If

                If F0205Load() = True Then
                    Call F020Print(sprF.Sheets(1), "04")
                End If

                If F0206Load() = True Then
                    Call F020Print(sprF.Sheets(1), "05")
                End If

                If F0208Load() = True Then
                    Call F020Print(sprF.Sheets(3), "06")
                End If

                If F0209Load() = True Then
                    Call F020Print(sprF.Sheets(4), "07")
                End If
            Else
                Exit Sub
            End If
        Else
            Call JogunPrint()
        End If
    End Sub

    ''' <summary>
    ''' Prints one section, whose code is taken from the first two characters of the combo text.
    ''' </summary>
    Private Sub JogunPrint()
        Dim fSw As Boolean
        Dim tmpJogun As String

        ' chkBul is hidden once a single section has been chosen and is not shown again here.
        chkBul.Visible = False

        ' For example, the text "06 ..." gives "06", which calls F0208Load and, after
        ' confirmation, prints Sheets(3) with code "06".
        tmpJogun = Microsoft.VisualBasic.Left(cmbJogun.Text, 2)

        ' fSw starts as False, so combo text whose first two characters match no case, or empty
        ' text, loads and prints nothing.
        Select Case Trim(tmpJogun)
            Case "01"
                fSw = F0204Load()
            Case "02"
                fSw = F0202Load()
            Case "03"
                fSw = F0203Load()
            Case "04"
                fSw = F0205Load()
            Case "05"
                fSw = F0206Load()
            Case "06"
                fSw = F0208Load()

            Case "07"
                fSw = F0209Load()
        End Select

        If fSw = True Then
            If Msg("출력하시겠습니까", MessageBoxButtons.YesNo) <> DialogResult.No Then
                ' This mapping must match the one in PrintSection: 01 to Sheets(2), 02 to
                ' Sheets(0), 03 to 05 to Sheets(1), 06 to Sheets(3) and 07 to Sheets(4).
                Select Case Trim(tmpJogun)
                    Case "01"
                        Call F020Print(sprF.Sheets(2), "01")
                    Case "02"
                        Call F020Print(sprF.Sheets(0), "02")
                    Case "03"
                        Call F020Print(sprF.Sheets(1), "03")
                    Case "04"
                        Call F020Print(sprF.Sheets(1), "04")
                    Case "05"
                        Call F020Print(sprF.Sheets(1), "05")
                    Case "06"
                        Call F020Print(sprF.Sheets(3), "06")
                    Case "07"
                        Call F020Print(sprF.Sheets(4), "07")
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the headers, widths and cell types of Sheets(1) for "f0203", "f0205" or "f0206".
    ''' Any other name leaves the sheet unchanged.
    ''' </summary>
    Private Sub sprReSet(ByVal TbName As String)
        ' One read-only cell type with word wrap and multiline is shared by every free-text column
        ' below, so long text wraps inside the cell and cannot be edited.
        Dim celtype1 As New TextCellType
        celtype1.ReadOnly = True
        celtype1.WordWrap = True
        celtype1.Multiline = True


        ' Sets up 15 columns: amounts in columns 11 and 12 are right-aligned, and the free-text
        ' columns 13 and 14 use the wrapping cell type.
        If TbName = "f0203" Then
            With sprF.Sheets(1)
                .ColumnCount = 15
                ' Each layout sets the row count to ten million, giving the sheet a fixed row
                ' capacity.
                .RowCount = 10000000
                '스프레드를 리셋시킨다
                .Columns(0).Label = "접수번호"
                .Columns(1).Label = "묶음"
                .Columns(2).Label = "청일련"
                .Columns(3).Label = "성명"
                .Columns(4).Label = "명일련"
                .Columns(5).Label = "줄번호"
                .Columns(6).Label = "구분"
                .Columns(7).Label = "사"
                .Columns(8).Label = "사유명칭"
                .Columns(8).HorizontalAlignment = CellHorizontalAlignment.Left
                .Columns(8).VerticalAlignment = CellVerticalAlignment.Top

                .Columns(9).Label = "전산코드"
                .Columns(10).Label = "명칭"

                .Columns(11).Label = "청구금액"
                .Columns(11).HorizontalAlignment = CellHorizontalAlignment.Right
                .Columns(11).VerticalAlignment = CellVerticalAlignment.Top
                .Columns(12).Label = "조정금액"
                .Columns(12).HorizontalAlignment = CellHorizontalAlignment.Right
                .Columns(12).VerticalAlignment = CellVerticalAlignment.Top

                .Columns(13).CellType = celtype1
                .Columns(13).HorizontalAlignment = CellHorizontalAlignment.Left
                .Columns(13).VerticalAlignment = CellVerticalAlignment.Top
                .Columns(13).Label = "관련근거"
                .Columns(14).CellType = celtype1
                .Columns(14).HorizontalAlignment = CellHorizontalAlignment.Left
                .Columns(14).VerticalAlignment = CellVerticalAlignment.Top
                .Columns(14).Label = "조정내역"

                .Columns(0).Width = 70
                .Columns(1).Width = 50
                .Columns(2).Width = 50
                .Columns(3).Width = 60
                .Columns(4).Width = 50
                .Columns(5).Width = 50
                .Columns(6).Width = 40
                .Columns(7).Width = 50
                .Columns(8).Width = 200
                .Columns(9).Width = 70
                .Columns(10).Width = 200
                .Columns(11).Width = 90
                .Columns(12).Width = 90
                .Columns(13).Width = 200
                .Columns(14).Width = 400
            End With
        ElseIf TbName = "f0206" Then
            With sprF.Sheets(1)
                .ColumnCount = 10
                .RowCount = 10000000
                '스프레드를 리셋시킨다
                .Columns(0).Label = "접수번호"
                .Columns(1).Label = "묶음번호"
                .Columns(2).Label = "청일련"
                .Columns(3).Label = "명일련"
                .Columns(4).Label = "교부번호"
                .Columns(5).Label = "줄번호"
                .Columns(6).Label = "사유"
                .Columns(7).Label = "사유명칭"
                .Columns(8).Label = "조정횟수"
                .Columns(9).CellType = celtype1
                .Columns(9).HorizontalAlignment = CellHorizontalAlignment.Left
                .Columns(9).VerticalAlignment = CellVerticalAlignment.Top
                .Columns(9).Label = "비고"
                .Columns(0).Width = 80
                .Columns(1).Width = 80
                .Columns(2).Width = 60
                .Columns(3).Width = 60
                .Columns(4).Width = 80
                .Columns(5).Width = 60
                .Columns(6).Width = 40
                .Columns(7).Width = 100
                .Columns(8).Width = 80

                .Columns(9).Width = 600
            End With
        ElseIf TbName = "f0205" Then
            With sprF.Sheets(1)
                .ColumnCount = 9
                .RowCount = 10000000
                '스프레드를 리셋시킨다
                .Columns(0).Label = "접수번호"
                .Columns(1).Label = "묶음번호"
                .Columns(2).Label = "청일련"
                .Columns(3).Label = "명일련"
                .Columns(4).Label = "줄번호"
                .Columns(5).Label = "위탁기관기호"
                .Columns(6).Label = "위탁지급금"
                .Columns(7).Label = "처리코드"
                .Columns(8).CellType = celtype1
                .Columns(8).HorizontalAlignment = CellHorizontalAlignment.Left
                .Columns(8).VerticalAlignment = CellVerticalAlignment.Top
                .Columns(8).Label = "비고"
                .Columns(0).Width = 80
                .Columns(1).Width = 80
                .Columns(2).Width = 60
                .Columns(3).Width = 60
                .Columns(4).Width = 80
                .Columns(5).Width = 110
                .Columns(6).Width = 120
                .Columns(7).Width = 80

                .Columns(8).Width = 600
            End With
        End If
    End Sub
End Class
