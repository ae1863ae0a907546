Partial Module modChunggu
    ''' <summary>
    ''' EDI 프로그램(exam.exe, examsnd.exe ...)을 인수와 창 모양을 주어 실행한다. 끝나기를 기다리지 않는다.
    ''' 프로그램이 없거나 실행할 수 없으면 오류 기록에 남기고 알린 뒤 돌아간다.
    ''' </summary>
    Public Sub ProcStart(ByVal fileName As String, ByVal args As String, Optional ByVal windowStyle As ProcessWindowStyle = ProcessWindowStyle.Normal)
        Try
            Process.Start(New ProcessStartInfo(fileName, args) With {.WindowStyle = windowStyle, .WorkingDirectory = IO.Path.GetDirectoryName(fileName)})
        Catch ex As System.ComponentModel.Win32Exception
            ErrLog2(fileName & " : " & ex.Message, True)
        End Try
    End Sub
End Module
