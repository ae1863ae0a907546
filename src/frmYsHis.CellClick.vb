Imports FarPoint.Win.Spread

Partial Public Class frmYsHis
    ''' <summary>
    ''' A click on a benefit kind (G) cell turns it into a benefit kind combo and drops it down
    ''' (ComboCloseUp turns it back into a text cell).
    ''' </summary>
    Private Sub sprYsHis_CellClick(sender As Object, e As CellClickEventArgs) Handles sprYsHis.CellClick
        If e.ColumnHeader OrElse e.RowHeader OrElse e.Button <> MouseButtons.Left Then Exit Sub
        If e.Column = sprYsHis.Sheets(0).Columns("G").Index Then GupyeoComboSet(e.Row, e.Column)
    End Sub
End Class
