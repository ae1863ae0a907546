' Fills the detail spreadsheet's four sheets from one DataRow, each DetailList method activating
' its own sheet (0 to 3) and writing the row's fields into that sheet's layout. Sheets 0 to 2 are
' filled by fixed row/column positions, while sheet 3 looks its cells up by tag. Amount fields
' pass through Val and then Format "#,0", so text without a leading number shows as 0 and, for
' example, 1234567.6 displays as "1,234,568". On sheets 0 to 2 the first argument equal to 1 shows
' a block of rows and any other value hides it.
Option Strict Off
Option Explicit On

Imports cspModComSpread.modComSpread

Partial Public Class frmDetail_Han
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' InitializeComponent must run first so that the spread controls exist when
    ''' SpreadSetCursor(Me) is applied to the form.
    ''' </summary>
    Sub New(frmSimsa As frmSimsa)

        ' 디자이너에서 이 호출은 필요합니다.
        InitializeComponent()

        '-보험일보에서 커서를 가지고 옴 - 2017-04-20
        Call SpreadSetCursor(Me)

        _frmSimsa = frmSimsa
    End Sub

    ''' <summary>
    ''' Targets sheet 0. Row and column numbers here match only this sheet's layout; the other
    ''' sheets put the same fields in different cells.
    ''' </summary>
    Sub DetailList4_Han(weibgu As Short, dR As DataRow)

        sprDetail.ActiveSheetIndex = 0

        With sprDetail.Sheets(0)

            ' Rows 4 to 8 are shown only for 1; 0 or any other value hides them.
            If weibgu = 1 Then
                .Rows(4, 8).Visible = True
            Else
                .Rows(4, 8).Visible = False
            End If

            .Cells(0, 2).Text = Format(Val(dR("gi_chohaesu")), "#,0")
            .Cells(0, 7).Text = Format(Val(dR("gi_chosimhaesu")), "#,0")

            .Cells(1, 2).Text = Format(Val(dR("gi_jaehaesu")), "#,0")
            .Cells(1, 7).Text = Format(Val(dR("gi_jaesimhaesu")), "#,0")

            .Cells(35, 4).Text = Format(Val(dR("gi_achong")), "#,0")
            .Cells(36, 4).Text = Format(Val(dR("gi_bchong")), "#,0")
            .Cells(37, 4).Text = Format(Val(dR("gi_1hap")), "#,0")

            .Cells(37, 6).Text = Format(Val(dR("gi_2hap")), "#,0")
            ' The rate is copied as it stands, without Val or Format, while the amount beside it
            ' is formatted.
            .Cells(38, 4).Text = dR("gi_gasanyul") : .Cells(38, 6).Text = Format(Val(dR("gi_gasankum")), "#,0")
            .Cells(39, 4).Text = Format(Val(dR("gi_chong")), "#,0")
            .Cells(40, 4).Text = Format(Val(dR("gi_bon")), "#,0")
            .Cells(41, 4).Text = Format(Val(dR("gi_jiwon")), "#,0")
            ' Only sheet 0 shows gi_jiwon, so every field from here down sits one row lower than
            ' on sheet 1, and jangkikum, chung and daebulkum also come in a different order.
            .Cells(42, 4).Text = Format(Val(dR("gi_jangkikum")), "#,0")
            .Cells(43, 4).Text = Format(Val(dR("gi_chung")), "#,0")
            .Cells(44, 4).Text = Format(Val(dR("gi_daebulkum")), "#,0")
            .Cells(45, 4).Text = Format(Val(dR("gi_chongkumak")), "#,0")
            .Cells(46, 4).Text = Format(Val(dR("gi_bchung")), "#,0")
            .Cells(47, 4).Text = Format(Val(dR("gi_achongkumak")), "#,0")
            .Cells(48, 4).Text = Format(Val(dR("gi_bhbonkumak")), "#,0")
            .Cells(49, 4).Text = Format(Val(dR("gi_pchongkumak")), "#,0")
            .Cells(50, 4).Text = Format(Val(dR("gi_pbonkumak")), "#,0")
            .Cells(51, 4).Text = Format(Val(dR("gi_pchungkumak")), "#,0")
            .Cells(52, 4).Text = Format(Val(dR("gi_pbchungkumak")), "#,0")

            .Cells(53, 1).Text = dR("gi_ilyun")

        End With


    End Sub

    ''' <summary>
    ''' Same fields as DetailList4_Han, but on sheet 1. The block toggled is rows 3 to 8, gi_jiwon
    ''' is absent, and the lower rows shift up by one, ending with gi_ilyun in row 52.
    ''' </summary>
    Sub DetailList5_Han(Weibgu As Short, dR As DataRow)

        sprDetail.ActiveSheetIndex = 1

        With sprDetail.Sheets(1)

            If Weibgu = 1 Then
                .Rows(3, 8).Visible = True
            Else
                .Rows(3, 8).Visible = False
            End If

            .Cells(0, 2).Text = Format(Val(dR("gi_chohaesu")), "#,0")
            .Cells(0, 7).Text = Format(Val(dR("gi_chosimhaesu")), "#,0")

            .Cells(1, 2).Text = Format(Val(dR("gi_jaehaesu")), "#,0")
            .Cells(1, 7).Text = Format(Val(dR("gi_jaesimhaesu")), "#,0")

            .Cells(35, 4).Text = Format(Val(dR("gi_achong")), "#,0")
            .Cells(36, 4).Text = Format(Val(dR("gi_bchong")), "#,0")
            .Cells(37, 4).Text = Format(Val(dR("gi_1hap")), "#,0")

            .Cells(37, 6).Text = Format(Val(dR("gi_2hap")), "#,0")
            .Cells(38, 4).Text = dR("gi_gasanyul") : .Cells(38, 6).Text = Format(Val(dR("gi_gasankum")), "#,0")
            .Cells(39, 4).Text = Format(Val(dR("gi_chong")), "#,0")
            .Cells(40, 4).Text = Format(Val(dR("gi_bon")), "#,0")
            .Cells(41, 4).Text = Format(Val(dR("gi_jangkikum")), "#,0")
            .Cells(42, 4).Text = Format(Val(dR("gi_daebulkum")), "#,0")
            .Cells(43, 4).Text = Format(Val(dR("gi_chung")), "#,0")
            .Cells(44, 4).Text = Format(Val(dR("gi_chongkumak")), "#,0")
            .Cells(45, 4).Text = Format(Val(dR("gi_bchung")), "#,0")
            .Cells(46, 4).Text = Format(Val(dR("gi_achongkumak")), "#,0")
            .Cells(47, 4).Text = Format(Val(dR("gi_bhbonkumak")), "#,0")
            .Cells(48, 4).Text = Format(Val(dR("gi_pchongkumak")), "#,0")
            .Cells(49, 4).Text = Format(Val(dR("gi_pbonkumak")), "#,0")
            .Cells(50, 4).Text = Format(Val(dR("gi_pchungkumak")), "#,0")
            .Cells(51, 4).Text = Format(Val(dR("gi_pbchungkumak")), "#,0")

            .Cells(52, 1).Text = dR("gi_ilyun")

        End With


    End Sub

    ''' <summary>
    ''' Sheet 2 has a shorter layout. It toggles rows 5 to 10, adds gi_balhanghaesu at row 19, and
    ''' puts the totals in rows 23 to 27 with gi_ilyun in row 28.
    ''' </summary>
    Sub DetailList7_Han(Weibgu As Short, dR As DataRow)

        sprDetail.ActiveSheetIndex = 2

        With sprDetail.Sheets(2)

            If Weibgu = 1 Then
                .Rows(5, 10).Visible = True
            Else
                .Rows(5, 10).Visible = False
            End If

            .Cells(0, 2).Text = Format(Val(dR("gi_chohaesu")), "#,0")
            .Cells(0, 7).Text = Format(Val(dR("gi_chosimhaesu")), "#,0")

            .Cells(1, 2).Text = Format(Val(dR("gi_jaehaesu")), "#,0")
            .Cells(1, 7).Text = Format(Val(dR("gi_jaesimhaesu")), "#,0")

            .Cells(19, 2).Text = Format(Val(dR("gi_balhanghaesu")), "#,0")

            .Cells(23, 4).Text = Format(Val(dR("gi_1hap")), "#,0")
            .Cells(23, 6).Text = Format(Val(dR("gi_2hap")), "#,0")
            .Cells(24, 4).Text = dR("gi_gasanyul") : .Cells(24, 6).Text = Format(Val(dR("gi_gasankum")), "#,0")

            .Cells(25, 4).Text = Format(Val(dR("gi_chong")), "#,0")
            .Cells(26, 4).Text = Format(Val(dR("gi_bon")), "#,0")
            .Cells(27, 4).Text = Format(Val(dR("gi_chung")), "#,0")

            .Cells(28, 1).Text = dR("gi_ilyun")

        End With


    End Sub

    ''' <summary>
    ''' Sheet 3 is filled by cell tag instead of position, and Weibgu is not read here.
    ''' </summary>
    Sub DetailList8_Han(Weibgu As Short, dR As DataRow)
        'Weibgu: 자동차 - 1, 일반 - 0


        sprDetail.ActiveSheetIndex = 3

        With sprDetail.Sheets(3)

            Dim tmpCell As FarPoint.Win.Spread.Cell

            ' GetCellFromTag returns Nothing when no cell carries the tag, so a missing tag skips
            ' that one field instead of failing. Fields are trimmed before Val so surrounding
            ' spaces do not affect the number.
            tmpCell = .GetCellFromTag(Nothing, "3소계123_1") : If Not tmpCell Is Nothing Then tmpCell.Value = Format(Val(Trim(dR("gi_1hap"))), "#,0")

            tmpCell = .GetCellFromTag(Nothing, "4소계1") : If Not tmpCell Is Nothing Then tmpCell.Value = Format(Val(Trim(dR("gi_2hap"))), "#,0")

            ' The rate is wrapped as text, so "5" becomes "( 5% )".
            tmpCell = .GetCellFromTag(Nothing, "가산율") : If Not tmpCell Is Nothing Then tmpCell.Value = "( " & Trim(dR("gi_gasanyul")) & "% )"

            tmpCell = .GetCellFromTag(Nothing, "가산금1") : If Not tmpCell Is Nothing Then tmpCell.Value = Format(Val(Trim(dR("gi_gasankum"))), "#,0")

            ' This total is computed here rather than read from the row: gi_2hap 100000 plus
            ' gi_gasankum 5000 gives "105,000".
            tmpCell = .GetCellFromTag(Nothing, "4소계+가산액1") : If Not tmpCell Is Nothing Then tmpCell.Value = Format(Val(Trim(dR("gi_2hap"))) + Val(Trim(dR("gi_gasankum"))), "#,0")

            tmpCell = .GetCellFromTag(Nothing, "총계1") : If Not tmpCell Is Nothing Then tmpCell.Value = Format(Val(Trim(dR("gi_chong"))), "#,0")


        End With

    End Sub

    ''' <summary>
    ''' The handler body is empty, so a cell click runs no code on this form.
    ''' </summary>
    Private Sub sprDetail_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprDetail.CellClick

        '-2017-04-25 - 양식에서 더블클릭시 에러가 발생
    End Sub
End Class
