Option Strict Off
Option Explicit On

Partial Public Class frmEDISutakSimsa

    ''' <summary>
    ''' Objection (op) work set: holds the SQL and its result table; ir gives the next objection
    ''' number of op.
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
