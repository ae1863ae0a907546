Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon.modCommon

Partial Public Class frmSimsaAddBatch

    ' Right click: the menu only on a row with a code, the license change as in frmSimsaAdd
    Private Sub sprCode_CellClick(ByVal sender As Object, ByVal e As CellClickEventArgs)
        mnubSimsa.SetContextMenuEx(sprCode, Nothing)
        If e.ColumnHeader OrElse e.Button <> MouseButtons.Right Then Exit Sub
        ' The menu items act on the active row: the clicked one (a selected block stays)
        sprCode.ActiveSheet.SetActiveCell(e.Row, e.Column, False)
        With sprCode.ActiveSheet
            If Trim(.Cells(e.Row, .Columns("코드").Index).Text) = "" Then Exit Sub
            mnuMeonheo.Visible = licenseChangeLine(sprCode.ActiveSheet, e.Row)
            mnuJabo.Visible = Trim(deR.dbYuhyung) = "07"
        End With
        mnubSimsa.SetContextMenuEx(sprCode, mnuMenu)
    End Sub

    ' The remark item (참고사항입력) adds to this form's remark list; the other menu items are joined in frmSimsaAdd.batchMenuJoin
    Private Sub mnuChamgo_Click(sender As Object, e As EventArgs) Handles mnuChamgo.Click
        With sprCode.Sheets(0)
            Dim Row As Integer = .ActiveRowIndex
            chamgoShow("2", Trim(.Cells(Row, .Columns("코드").Index).Text), Val(.Cells(Row, .Columns("Seq").Index).Text), Trim(.Cells(Row, .Columns("명칭").Index).Text))
        End With
    End Sub

End Class
