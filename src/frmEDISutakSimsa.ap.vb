Option Strict Off
Option Explicit On

Partial Public Class frmEDISutakSimsa

    ''' <summary>
    ''' 이의신청(op) 작업 묶음: SQL 과 그 결과표를 들고, ir 은 op 의 다음 이의신청 번호를 준다.
    ''' </summary>
    Private Class ap
        Public SQL As String
        Public RecordSet As DataTable

        Public Function ir() As String
            Dim Num As String = ""
            Call OpMaxNum("", "", "", "", Num)
            Return Num
        End Function
    End Class

End Class
