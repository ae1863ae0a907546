Partial Module modChunggu
    ''' <summary>
    ''' Starts an EDI program (exam.exe, examsnd.exe ...) with arguments and window style. Does not
    ''' wait for it to end. When the program is missing or cannot start, logs the error, tells the
    ''' user and returns.
    ''' </summary>
    Public Sub ProcStart(ByVal fileName As String, ByVal args As String, Optional ByVal windowStyle As ProcessWindowStyle = ProcessWindowStyle.Normal)
        Try
            Process.Start(New ProcessStartInfo(fileName, args) With {.WindowStyle = windowStyle, .WorkingDirectory = IO.Path.GetDirectoryName(fileName)})
        Catch ex As System.ComponentModel.Win32Exception
            ErrLog2(fileName & " : " & ex.Message, True)
        End Try
    End Sub
End Module
