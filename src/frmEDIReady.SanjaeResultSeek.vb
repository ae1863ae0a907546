' Maps a result code, compared after trimming, to another code: 1, 2 and 5 pass through, 3 becomes
' 4, 6 becomes 3, anything else 5.
Partial Public Class frmEDIReady
    Inherits Form

    Private Function sanjaeResultSeek(ByVal oResult As String) As String
        Select Case Trim(oResult)
            Case "1"
                ' Returns the untrimmed input, so " 1" comes back with its space.
                Return oResult
            Case "2"
                Return oResult
            Case "3"
                Return "4"
            Case "5"
                Return oResult
            Case "6"
                Return "3"
            Case Else
                Return "5"
        End Select
    End Function
End Class
