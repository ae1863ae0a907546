''' <summary>
''' Runs APISendUpload on a thread-pool task and returns at once, so callers cannot await it; the
''' task creates and disposes its own repository, even on exception.
''' </summary>
Public Class APISendService
    Public Sub Start(dbName As String, gFile As String,
                     Optional tHanbang As Boolean = False,
                     Optional Week As String = "",
                     Optional Yuhyung As String = "")
        Task.Run(Sub()
                     Using rep As New APISendRepository
                         rep.APISendUpload(dbName, gFile, tHanbang, Week, Yuhyung)
                     End Using
                 End Sub)
    End Sub
End Class
