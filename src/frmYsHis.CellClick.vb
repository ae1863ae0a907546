Imports FarPoint.Win.Spread

Partial Public Class frmYsHis
    ''' <summary>
    ''' 급여구분(G) 칸을 누르면 그 칸을 급여구분 콤보로 바꾸어 펼친다 (닫으면 ComboCloseUp 이 글자 칸으로 되돌린다).
    ''' </summary>
    Private Sub sprYsHis_CellClick(sender As Object, e As CellClickEventArgs) Handles sprYsHis.CellClick
        If e.ColumnHeader OrElse e.RowHeader OrElse e.Button <> MouseButtons.Left Then Exit Sub
        If e.Column = sprYsHis.Sheets(0).Columns("G").Index Then GupyeoComboSet(e.Row, e.Column)
    End Sub
End Class
