Imports System.IO
Imports cspModCommon.modCommon
Imports Xunit

''' <summary>
''' 테스트 공통: config/braneTec.ini 로 라이브러리 로더를 부르고(호스트가 하는 일), 사업장 01 의 설정 행을 만든다.
''' 각 테스트는 자기 행을 만들고 지운다.
''' </summary>
Public Class DbFixture
    Public Sub New()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim ini = FindIni()
        SettingsLoad(ini)
        My_EXECUTE(myCon, "REPLACE INTO setup (su_kwamok, su_no, su_value) VALUES ('01','001','12345678'), ('01','004','테스트의원'), ('01','012','T1234567')", WSREC.DBDir)
        SettingsLoad(ini)
    End Sub

    Public Shared Function FindIni() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do While d IsNot Nothing
            Dim f = Path.Combine(d.FullName, "config", "braneTec.ini")
            If File.Exists(f) Then Return f
            d = d.Parent
        Loop
        Throw New FileNotFoundException("config/braneTec.ini")
    End Function
End Class

Public Module Forms
    ''' <summary>폼의 컨트롤을 이름으로 찾는다 (디자이너의 Friend 필드는 테스트 어셈블리에서 보이지 않는다).</summary>
    Public Function Ctl(Of T As Control)(f As Control, name As String) As T
        Return CType(f.Controls.Find(name, True).Single(), T)
    End Function
End Module

<CollectionDefinition("db")>
Public Class DbCollection
    Implements ICollectionFixture(Of DbFixture)
End Class

''' <summary>
''' 모듈이 띄우는 메시지 상자를 닫아 주고 그 수를 센다 (테스트가 멈추지 않도록).
''' 같은 스레드의 WinForms 타이머는 모달 루프 안에서도 돈다.
''' </summary>
Public Class MessageCloser
    Implements IDisposable
    Private WithEvents tmr As New Timer With {.Interval = 100}
    Public Count As Integer

    Public Sub New()
        tmr.Start()
    End Sub

    Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.GetType().Name.Contains("MessageBox") Then
                Count += 1
                f.DialogResult = DialogResult.OK
                f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Stop()
        tmr.Dispose()
    End Sub
End Class
