Partial Module modChunggu
    ''' <summary>
    ''' EDI 프로그램(exam.exe, examsnd.exe ...)을 인수와 창 모양을 주어 실행한다. 끝나기를 기다리지 않는다.
    ''' </summary>
    Public Sub ProcStart(ByVal fileName As String, ByVal args As String, Optional ByVal windowStyle As ProcessWindowStyle = ProcessWindowStyle.Normal)
        Process.Start(New ProcessStartInfo(fileName, args) With {.WindowStyle = windowStyle, .WorkingDirectory = IO.Path.GetDirectoryName(fileName)})
    End Sub
End Module
