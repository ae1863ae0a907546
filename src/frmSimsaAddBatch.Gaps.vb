Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon.modCommon

Partial Public Class frmSimsaAddBatch

    ''' <summary>
    ''' 일괄 입력할 수가코드를 Row 줄에 넣는다 (단가는 청구월 1일 기준). 인자는 frmSimsaAdd.ysCodeInsert와 같고,
    ''' 같은 코드는 두 번 넣지 않는다 (dupAllow면 넣는다).
    ''' </summary>
    Private Function ysCodeInsert(ByVal Row As Integer, ByVal ysCode As String, ByVal Yuhyung As String,
                                  Optional ByVal tHanbang As Boolean = False, Optional ByVal notMessage As Boolean = False,
                                  Optional ByVal notSelect As Boolean = False, Optional ByVal Gasan As Boolean = False,
                                  Optional ByVal Ilto As Double = 0, Optional ByVal Chongto As Double = 0, Optional ByVal Haesu As Integer = 0,
                                  Optional ByVal Danga As Double = 0, Optional ByVal Symd As String = "", Optional ByVal Ymd As String = "",
                                  Optional ByVal dupAllow As Boolean = False) As Boolean
        Dim gnR As New gnRecord
        If Trim(Symd) = "" Then Symd = deR.dbYm & "01"
        If Not ysRepSeek(ysCode, Symd, tHanbang, notMessage) Then Return False
        If Not ysCodeRead(gnR, ysCode, Symd, tHanbang) Then Return False

        With sprCode.Sheets(0)
            For i As Integer = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                If Not dupAllow AndAlso i <> Row AndAlso UCase(Trim(.Cells(i, .Columns("코드").Index).Text)) = UCase(gnR.ysCode) Then
                    If Not notMessage Then Msg("이미 등록된 코드입니다.!!!", MessageBoxButtons.OK, 1, "")
                    Return False
                End If
            Next
        End With

        If Danga <> 0 Then gnR.Danga = Danga
        gnR.Etc6 = selectMessage(gnR.ysCode, gnR.Myung, gnR.Etc6, If(notSelect, "1", "0"), "")
        gnR.Gu = gnR.Etc6
        If Gasan Then gnR.Gasangu = "1"
        gnR.Ilto = If(Ilto = 0, 1, Ilto)
        gnR.Chongto = If(Chongto = 0, 1, Chongto)
        gnR.Haesu = If(Haesu = 0, 1, Haesu)
        gnR.Toyak = gnR.Ilto / gnR.Haesu
        gnR.Kumak = RoundD(gnR.Ilto * gnR.Chongto * gnR.Danga, 0, False, "")
        If Trim(gnR.Gasangu) = "1" Then gnR.Kumak1 = gnR.Kumak Else gnR.Kumak2 = gnR.Kumak
        gnR.Symd = Symd
        gnR.Ymd = Ymd

        gnSpreadInsert(gnR, Row)
        guComboAdd(Row)
        guChangeSetting(Row, gnR.Etc6)
        Return True
    End Function

    ' Right click: the menu only on a row with a code
    Private Sub sprCode_CellClick(ByVal sender As Object, ByVal e As CellClickEventArgs)
        mnubSimsa.SetContextMenuEx(sprCode, Nothing)
        If e.ColumnHeader OrElse e.Button <> MouseButtons.Right Then Exit Sub
        With sprCode.ActiveSheet
            If Trim(.Cells(e.Row, .Columns("코드").Index).Text) = "" Then Exit Sub
            mnuJabo.Visible = Trim(deR.dbYuhyung) = "07"
        End With
        mnubSimsa.SetContextMenuEx(sprCode, mnuMenu)
    End Sub

    ' 참고사항입력 into this form's remark list; the other menu items are joined in frmSimsaAdd.batchMenuJoin
    Private Sub mnuChamgo_Click(sender As Object, e As EventArgs) Handles mnuChamgo.Click
        With sprCode.Sheets(0)
            Dim Row As Integer = .ActiveRowIndex
            chamgoShow("2", Trim(.Cells(Row, .Columns("코드").Index).Text), Val(.Cells(Row, .Columns("Seq").Index).Text), Trim(.Cells(Row, .Columns("명칭").Index).Text))
        End With
    End Sub

End Class
