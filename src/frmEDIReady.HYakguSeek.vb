' Converts a digit code to a letter, where each listed digit n gives the nth letter of the
' alphabet and any other input gives an empty string.
Imports braneTec
    Partial Public Class frmEDIReady
        Inherits System.Windows.Forms.Form

        Private Function hYakguSeek(ByVal Yakgu As String) As String
            Dim Str As String = ""

            Select Case Trim(Yakgu)
                Case "1"
                    Str = "A"
                Case "2"
                    Str = "B"
                Case "3"
                    Str = "C"
                Case "4"
                    Str = "D"
                Case "5"
                    Str = "E"
                Case "6"
                    Str = "F"
                ' "7" has no case, so it returns "" just like unlisted input.
                Case "8"
                    Str = "H"
            End Select
            Return Str
        End Function
    End Class
