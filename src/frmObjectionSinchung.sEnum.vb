Option Strict Off
Option Explicit On

Partial Public Class frmObjectionSinchung

    ''' <summary>이의신청(op) 시트 명세 줄의 열 번호 (RowAdd의 병합·셀형식, 자료 표시와 같은 자리).</summary>
    Private Enum sEnum
        순번 = 0
        명세서일련번호 = 1
        수진자성명 = 2
        진료구분 = 5
        I항금액 = 7
        II항금액 = 8
        사유 = 9
        첨부서류 = 21
        줄번호 = 22
        교부번호 = 23
    End Enum

End Class
