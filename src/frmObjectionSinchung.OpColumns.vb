Option Strict Off
Option Explicit On

Partial Public Class frmObjectionSinchung

    ''' <summary>
    ''' Column numbers of a statement line on the objection (op) sheet (same places for RowAdd's
    ''' spans and cell types and for the data).
    ''' </summary>
    Private Enum OpColumn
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
