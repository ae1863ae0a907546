Option Strict Off
Option Explicit On

Partial Public Class frmEDISutakSimsa

    ''' <summary>
    ''' Objection (op) work set: holds the SQL and its result table; NextOpNum gives the next objection
    ''' number of op.
    ''' </summary>
    Private Class OpWorkSet
        Public SQL As String
        Public RecordSet As DataTable

        Public Function NextOpNum() As String
            Dim Num As String = ""
            Call OpMaxNum("", "", "", "", Num)
            Return Num
        End Function
    End Class

End Class
