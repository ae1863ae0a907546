' Switches between two views and sets up and refreshes the form. Each tab item shows its panel at
' the same spot, hides the other, and selects the matching list sheet: 0 for monthly, 1 for care
' insert. firstSetting fills the combos, sets the site and month from deR, then loads the list.
Option Explicit On

Imports ComPublic.clsRtn

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports cspModels.clsModels
Imports cspModCommon
Imports cspModComSpread

Imports System.Threading.Thread


Partial Public Class frmEDICareIlsu
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub stiCareInsert_Click(sender As Object, e As EventArgs) Handles stiCareInsert.Click

        sprList.ActiveSheetIndex = 1
        pnlCareInsert.Location = New System.Drawing.Point(2, 18)
        pnlCareInsert.Visible = True
        pnlMonthly.Visible = False

    End Sub

    Private Sub stiMonthly_Click(sender As Object, e As EventArgs) Handles stiMonthly.Click

        sprList.ActiveSheetIndex = 0
        pnlMonthly.Location = New System.Drawing.Point(2, 18)
        pnlMonthly.Visible = True
        pnlCareInsert.Visible = False

    End Sub

    Sub firstSetting()
        Call SpreadSetCursor(Me)
        sTabCare.SelectedTabIndex = 0
        Call careClear()
        Call ComboSaupSet(cmbSaup)
        Call comboSet()

        Dim tmpYymm1 As String = deR.dbYm & "01"
        Dim tmpYymm2 As String = deR.dbYm & NalsuGaesan(New Date(CInt(Strings.Left(deR.dbYm, 4)), CInt(Mid(deR.dbYm, 5, 2)), CInt("01")))

        cmbSaup.Text = deR.dbSaup & " 사업자"
        dtpYm.Value = CDate(Format(Val(tmpYymm1), "0000-00-00"))
        Call listload()
    End Sub

    Private Sub comboSet()
        ' Each item's text starts with a one-digit code, followed by its label.
        With cmbNurseGrade
            .Items.Add("1 1등급 ~ 4등급")
            .Items.Add("2 5등급 ~ 7등급")
        End With

        With cmbCarePercent
            .Items.Add("1 1:1이하")
            .Items.Add("2 1:1초과 1.5:1미만")
            .Items.Add("3 1.5:1이상 2:1미만")
            .Items.Add("4 2:1이상")
        End With
    End Sub

    Private Sub cmdButtonClick(sender As Object, e As EventArgs) Handles btnDelete.Click, btnCancel.Click, btnSave.Click
        ' The Tag is read late-bound. Save (0) and delete (1) clear and reload only when they
        ' return True, so a failed call keeps the entered data. Tag 2 always reloads.
        Select Case sender.tag
            Case 0
                If careSave() = True Then
                    Call careClear()
                    Call listload()
                End If
            Case 1
                If careDelete() = True Then
                    Call careClear()
                    Call listload()
                End If
            Case 2 '조회
                Call careClear()
                Call listload()
        End Select
    End Sub

End Class
