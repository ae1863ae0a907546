' Calls JupsuListLoad when the month picker changes or Enter is pressed, and sorts sprList when a
' column header is clicked.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports DevComponents.Editors
Imports DevComponents.Editors.DateTimeAdv
Imports FarPoint.Win.Spread.Model
Imports cspCalculateStructure
Imports cspModels.cspChungGu.ClsEnum
Imports cspModels.cspChungGu
Imports cspModComSpread

Partial Public Class frmEDISutakSimsa
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub dtpYm_ValueChanged(sender As Object, e As EventArgs) Handles dtpYm.ValueChanged

        ' Value changes reload only once FormLoadChk is set, so changes made before then load
        ' nothing.
        If FormLoadChk Then JupsuListLoad()

    End Sub
    Private Sub dtpYm_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpYm.KeyDown
        ' Enter reloads even if the month is unchanged, and without checking FormLoadChk.
        If e.KeyCode = Keys.Enter Then JupsuListLoad()
    End Sub

    Private Sub sprJungsanList_CellClick(sender As Object, e As CellClickEventArgs) Handles sprJungsanList.CellClick

    End Sub

    Private Sub sprList_CellClick(sender As Object, e As CellClickEventArgs) Handles sprList.CellClick
        If e.ColumnHeader Then modComSpread.SpreadSort(sprList, e)
    End Sub


End Class
