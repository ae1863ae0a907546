Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports cspModCommon.modCommon

Partial Public Class frmSimsaInputSpread

    ''' <summary>
    ''' 수가코드 한 줄을 넣는다: 입력중인 줄(명칭 없음)은 비우고, 명세서 기준일(입원은 청구시작일) 단가로 끝에 덧붙인다.
    ''' Ilto/Chongto/Haesu가 0이면 1, Danga가 0이면 기준일 단가, Gasan이면 가산(금액1). 같은 코드는 두 번 넣지 않는다
    ''' (dupAllow면 넣는다). notMessage면 사용중지·중복 안내를 띄우지 않는다.
    ''' </summary>
    Public Function ysCodeInsert(ByVal ysCode As String, ByVal Yuhyung As String, Optional ByVal tHanbang As Boolean = False,
                                 Optional ByVal notMessage As Boolean = False, Optional ByVal dupAllow As Boolean = False,
                                 Optional ByVal Gasan As Boolean = False, Optional ByVal Ilto As Double = 0,
                                 Optional ByVal Chongto As Double = 0, Optional ByVal Haesu As Integer = 0,
                                 Optional ByVal Danga As Double = 0) As Boolean
        Dim gnR As New cspCalculateStructure.clsCalculateStructure.gnRecord
        Dim Ymd As String = If(Trim(scR.giR.Weibgu) = "1", scR.giR.Chymd, scR.giR.Inymd)
        If Not ysRepSeek(ysCode, Ymd, tHanbang, notMessage) Then Return False
        If Not ysCodeRead(gnR, ysCode, Ymd, tHanbang) Then Return False

        With sprCode.Sheets(0)
            Dim Row As Integer = .ActiveRowIndex
            For i As Integer = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                If Not dupAllow AndAlso UCase(Trim(.Cells(i, .Columns("코드").Index).Text)) = UCase(gnR.ysCode) AndAlso
                   Trim(.Cells(i, .Columns("명칭").Index).Text) <> "" Then
                    If Not notMessage Then Msg("이미 등록된 코드입니다.!!!", MessageBoxButtons.OK, 1, "")
                    Return False
                End If
            Next
            If Row >= 0 AndAlso Trim(.Cells(Row, .Columns("명칭").Index).Text) = "" Then .ClearRange(Row, 0, 1, .ColumnCount, True)
        End With

        If Danga <> 0 Then gnR.Danga = Danga
        If Gasan Then gnR.Gasangu = "1"
        gnR.Ilto = If(Ilto = 0, 1, Ilto)
        gnR.Chongto = If(Chongto = 0, 1, Chongto)
        gnR.Haesu = If(Haesu = 0, 1, Haesu)
        gnR.Toyak = gnR.Ilto / gnR.Haesu
        gnR.Kumak = RoundD(gnR.Ilto * gnR.Chongto * gnR.Danga, 0, False, "")
        If Trim(gnR.Gasangu) = "1" Then gnR.Kumak1 = gnR.Kumak Else gnR.Kumak2 = gnR.Kumak
        gnR.Symd = Ymd
        gnR.Eymd = Ymd
        gnSpreadInsert(gnR)
        Return True
    End Function

End Class
