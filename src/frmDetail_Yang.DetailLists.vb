' Fills the sprDetail Spread control with formatted amounts and counts read from one DataRow, one
' method per worksheet. The constructor hides fixed row blocks on the sheets named "보험" and "급여".
' Each DetailList*_Yang method first makes its sheet, by index 0 to 3, the active one. It then
' shows or hides a row block depending on whether Weibgu equals 1 and writes column values into
' cells. The first three methods write to hard-coded row and column positions, while
' DetailList8_Yang finds its target cells by tag. Several branches also depend on the mode code in
' deR.dbGubun.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports cspModComRecord.modComRecord
Imports cspVarSetup.VarSetup
Imports FarPoint.Win.Spread.Model

Partial Public Class frmDetail_Yang
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The form keeps a reference to the calling frmSimsa, and its row layout is fixed once here,
    ''' before any DetailList method runs.
    ''' </summary>
    Public Sub New(frmSimsa As frmSimsa)
        InitializeComponent()
        SpreadSetCursor(Me)
        _frmSimsa = frmSimsa


        ' Rows(a, b) spans rows a to b inclusive, so each line hides a block of two or three rows.
        ' Rows 38 to 39 hidden here on "보험" are the same indices that DetailList4_Yang toggles on
        ' sheet 0.
        With sprDetail.Sheets("보험")
            .Rows(38, 39).Visible = False
            .Rows(42, 44).Visible = False
            .Rows(46, 48).Visible = False
            .Rows(50, 52).Visible = False
            .Rows(54, 56).Visible = False
            .Rows(58, 60).Visible = False
            .Rows(62, 64).Visible = False
            .Rows(66, 68).Visible = False
        End With
        With sprDetail.Sheets("급여")
            .Rows(39, 41).Visible = False
            .Rows(43, 45).Visible = False
            .Rows(47, 49).Visible = False
            .Rows(51, 53).Visible = False
            .Rows(55, 57).Visible = False
            .Rows(59, 61).Visible = False
            .Rows(63, 65).Visible = False
        End With
    End Sub
    Public Sub DetailList4_Yang(weibgu As Int16, dR As DataRow)
        ' Setting ActiveSheetIndex before writing brings this sheet's tab to the front, so the
        ' user sees the values just filled in.
        sprDetail.ActiveSheetIndex = 0
        With sprDetail.Sheets(0)
            ' When Weibgu is 1, rows 6 to 13 and row 33 are shown and rows 38 to 39 are hidden.
            ' Any other value reverses all three, and only then is the gi_balhanghaesu count
            ' written.
            If weibgu = 1 Then
                .Rows(6, 13).Visible = True
                .Rows(33).Visible = True
                .Rows(38, 39).Visible = False
            Else
                .Rows(6, 13).Visible = False
                .Rows(33).Visible = False
                .Rows(38, 39).Visible = True

                ' Val turns the column into a number, and "#,0" adds thousands separators with no
                ' decimals, so 1234567 becomes "1,234,567". Text with no leading digits becomes 0
                ' and shows as "0".
                .Cells(16, 2).Text = Format(Val(dR("gi_balhanghaesu")), "#,0")

            End If

            ' The four count cells in rows 0 to 1 are written only when the mode code is not "N",
            ' ignoring case. Otherwise they keep whatever text they already had.
            If Not deR.dbGubun.ToUpper = "N" Then

                .Cells(0, 2).Text = Format(Val(dR("gi_chohaesu")), "#,0")
                .Cells(0, 7).Text = Format(Val(dR("gi_chosimhaesu")), "#,0")
                .Cells(1, 2).Text = Format(Val(dR("gi_jaehaesu")), "#,0")
                .Cells(1, 7).Text = Format(Val(dR("gi_jaesimhaesu")), "#,0")

            End If

            .Cells(40, 4).Text = Format(Val(dR("gi_ctchong")), "#,0")

            ' For modes "D" and "O", gi_mrichong is not placed here and goes to row 83, column 4
            ' instead, where gi_etc5 would otherwise appear.
            If Not (UCase(deR.dbGubun) = "D" Or UCase(deR.dbGubun) = "O") Then
                .Cells(40, 6).Text = Format(Val(dR("gi_mrichong")), "#,0")
            End If

            .Cells(71, 4).Text = Format(Val(dR("gi_1hap")), "#,0")
            .Cells(71, 6).Text = Format(Val(dR("gi_2hap")), "#,0")
            ' The rate is written as raw text, unlike the other cells, so it keeps its decimals
            ' and gets no thousands separators.
            .Cells(72, 4).Text = CStr(dR("gi_gasanyul"))
            .Cells(72, 6).Text = Format(Val(dR("gi_gasankum")), "#,0")

            .Cells(73, 4).Text = Format(Val(dR("gi_drugmargin")), "#,0") 'DRG 식대차등

            .Cells(73, 6).Text = Format(Val(dR("gi_schong")), "#,0")

            .Cells(74, 4).Text = Format(Val(dR("gi_chong")), "#,0")

            .Cells(75, 4).Text = Format(Val(dR("gi_bon")), "#,0")
            .Cells(75, 6).Text = Format(Val(dR("gi_jiwon")), "#,0")

            .Cells(76, 4).Text = Format(Val(dR("gi_jangkikum")), "#,0")
            .Cells(76, 6).Text = Format(Val(dR("gi_chung")), "#,0")

            .Cells(77, 4).Text = Format(Val(dR("gi_daebulkum")), "#,0")
            .Cells(78, 4).Text = Format(Val(dR("gi_chongkumak")), "#,0")
            .Cells(78, 6).Text = Format(Val(dR("gi_bchung")), "#,0")

            .Cells(79, 4).Text = Format(Val(dR("gi_achongkumak")), "#,0")
            .Cells(79, 6).Text = Format(Val(dR("gi_bhbonkumak")), "#,0")

            .Cells(80, 4).Text = Format(Val(dR("gi_pchongkumak")), "#,0")
            .Cells(80, 6).Text = Format(Val(dR("gi_pbonkumak")), "#,0")

            .Cells(81, 4).Text = Format(Val(dR("gi_pchungkumak")), "#,0")
            .Cells(81, 6).Text = Format(Val(dR("gi_pbchungkumak")), "#,0")


            .Cells(82, 4).Text = Format(Val(dR("gi_drgkumak")), "#,0")
            .Cells(82, 6).Text = Format(Val(dR("gi_dchongkumak")), "#,0")

            ' This branch uses the same "D"/"O" test as the one above, so gi_mrichong appears in
            ' only one of its two possible cells.
            If UCase(deR.dbGubun) = "D" Or UCase(deR.dbGubun) = "O" Then
                .Cells(83, 4).Text = Format((dR("gi_mrichong")), "#,0")
            Else
                .Cells(83, 4).Text = Format(Val(Trim(dR("gi_etc5"))), "#,0")
            End If

            .Cells(84, 1).Text = CStr(dR("gi_ilyun"))

        End With
    End Sub
    ''' <summary>
    ''' Same fill as DetailList4_Yang but with a shorter layout on sheet 1: most values sit in
    ''' column 4, and gi_etc5 is always shown because there is no mode-dependent branch.
    ''' </summary>
    Public Sub DetailList5_Yang(Weibgu As Int16, dR As DataRow)
        sprDetail.ActiveSheetIndex = 1
        With sprDetail.Sheets(1)
            If Weibgu = 1 Then
                .Rows(6, 13).Visible = True

            Else
                .Rows(6, 13).Visible = False
            End If

            ' Unlike DetailList4_Yang, this count is written whatever the Weibgu value is.
            .Cells(16, 2).Text = Format(Val(dR("gi_balhanghaesu")), "#,0")
            If UCase(deR.dbGubun) <> "N" Then
                .Cells(0, 2).Text = Format(Val(dR("gi_chohaesu")), "#,0")
                .Cells(0, 7).Text = Format(Val(dR("gi_chosimhaesu")), "#,0")
                .Cells(1, 2).Text = Format(Val(dR("gi_jaehaesu")), "#,0")
                .Cells(1, 7).Text = Format(Val(dR("gi_jaesimhaesu")), "#,0")
            End If

            .Cells(37, 4).Text = Format(Val(dR("gi_ctchong")), "#,0")
            .Cells(68, 4).Text = Format(Val(dR("gi_1hap")), "#,0")
            .Cells(68, 6).Text = Format(Val(dR("gi_2hap")), "#,0")
            .Cells(69, 4).Text = CStr(dR("gi_gasanyul"))
            .Cells(69, 6).Text = Format(Val(dR("gi_gasankum")), "#,0")
            .Cells(70, 4).Text = Format(Val(dR("gi_chong")), "#,0")
            .Cells(71, 4).Text = Format(Val(dR("gi_bon")), "#,0")
            .Cells(71, 6).Text = Format(Val(dR("gi_jangkikum")), "#,0")
            .Cells(72, 4).Text = Format(Val(dR("gi_chung")), "#,0")
            .Cells(72, 6).Text = Format(Val(dR("gi_chongkumak")), "#,0")
            .Cells(73, 4).Text = Format(Val(dR("gi_bchung")), "#,0")
            .Cells(74, 4).Text = Format(Val(dR("gi_achongkumak")), "#,0")
            .Cells(75, 4).Text = Format(Val(dR("gi_bhbonkumak")), "#,0")
            .Cells(76, 4).Text = Format(Val(dR("gi_pchongkumak")), "#,0")
            .Cells(77, 4).Text = Format(Val(dR("gi_pbonkumak")), "#,0")
            .Cells(78, 4).Text = Format(Val(dR("gi_pchungkumak")), "#,0")
            .Cells(79, 4).Text = Format(Val(dR("gi_pbchungkumak")), "#,0")
            .Cells(80, 4).Text = Format(Val(dR("gi_daebulkum")), "#,0")
            .Cells(81, 4).Text = Format(Val(Trim(dR("gi_etc5"))), "#,0")
            .Cells(82, 1).Text = CStr(dR("gi_ilyun"))
        End With
    End Sub


    ''' <summary>
    ''' Sheet 2 has the smallest layout: only the counts, subtotals, surcharge and totals, with the
    ''' optional block at rows 8 to 16.
    ''' </summary>
    Public Sub DetailList7_Yang(Weibgu As Int16, dR As DataRow)
        sprDetail.ActiveSheetIndex = 2
        With sprDetail.Sheets(2)
            If Weibgu = 1 Then
                .Rows(8, 16).Visible = True

            Else
                .Rows(8, 16).Visible = False
            End If


            ' On this sheet the four counts are written whatever the mode code is.
            .Cells(0, 2).Text = Format(Val(dR("gi_chohaesu")), "#,0")
            .Cells(0, 7).Text = Format(Val(dR("gi_chosimhaesu")), "#,0")
            .Cells(1, 2).Text = Format(Val(dR("gi_jaehaesu")), "#,0")
            .Cells(1, 7).Text = Format(Val(dR("gi_jaesimhaesu")), "#,0")

            .Cells(19, 2).Text = Format(Val(dR("gi_balhanghaesu")), "#,0")
            .Cells(44, 4).Text = Format(Val(dR("gi_1hap")), "#,0")
            .Cells(44, 6).Text = Format(Val(dR("gi_2hap")), "#,0")
            .Cells(45, 4).Text = CStr(dR("gi_gasanyul"))
            .Cells(45, 6).Text = Format(Val(dR("gi_gasankum")), "#,0")
            .Cells(46, 4).Text = Format(Val(dR("gi_chong")), "#,0")
            .Cells(47, 4).Text = Format(Val(dR("gi_bon")), "#,0")
            .Cells(48, 4).Text = Format(Val(dR("gi_chung")), "#,0")
            .Cells(49, 1).Text = CStr(dR("gi_ilyun"))
        End With
    End Sub

    ''' <summary>
    ''' Cells are found by tag instead of position, so the sheet's row layout can change without
    ''' affecting this code, as long as the tags stay the same.
    ''' </summary>
    Public Sub DetailList8_Yang(Weibgu As Int16, dr As DataRow)
        sprDetail.ActiveSheetIndex = 3
        With sprDetail.Sheets(3)
            ' GetCellFromTag returns Nothing when no cell has the tag, and each write is skipped
            ' in that case instead of failing.
            Dim c As Cell = .GetCellFromTag(Nothing, "3소계123_1")
            If c IsNot Nothing Then
                c.Value = Format(Val(Trim(dr("gi_1hap"))), "#,0")
            End If
            c = .GetCellFromTag(Nothing, "4소계1")
            If c IsNot Nothing Then
                c.Value = Format(Val(Trim(dr("gi_2hap"))), "#,0")
            End If
            c = .GetCellFromTag(Nothing, "가산율")
            If c IsNot Nothing Then
                ' Shows the rate as a bracketed percent, so "5" is shown as "( 5% )".
                c.Value = "( " & Trim(dr("gi_gasanyul")) & "% )"
            End If
            c = .GetCellFromTag(Nothing, "가산금1")
            If c IsNot Nothing Then
                c.Value = Format(Val(Trim(dr("gi_gasankum"))), "#,0")
            End If
            c = .GetCellFromTag(Nothing, "4소계+가산액1")
            If c IsNot Nothing Then
                ' Adds the two columns before formatting, so a gi_2hap of 1000 and a gi_gasankum
                ' of 150 show as "1,150".
                c.Value = Format(Val(Trim(dr("gi_2hap"))) + Val(Trim(dr("gi_gasankum"))), "#,0")
            End If
            c = .GetCellFromTag(Nothing, "총계1")
            If c IsNot Nothing Then
                c.Value = Format(Val(Trim(dr("gi_chong"))), "#,0")
            End If
        End With
    End Sub

End Class
