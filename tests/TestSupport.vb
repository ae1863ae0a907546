Imports System.IO
Imports cspModCommon.modCommon
Imports Xunit

''' <summary>
''' Common to the tests: calls the library loader with config/braneTec.ini (as the host does) and makes the
''' settings rows of site 01. Each test makes and removes its own rows.
''' </summary>
Public Class DbFixture
    Public Sub New()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim ini = FindIni()
        SettingsLoad(ini)
        My_EXECUTE(myCon, "REPLACE INTO setup (su_kwamok, su_no, su_value) VALUES ('01','001','12345678'), ('01','004','테스트의원'), ('01','012','T1234567')", WSREC.DBDir)
        SettingsLoad(ini)
        ' As ChungguStart does before the main window: the tests open frmChungGu themselves.
        TableCreate(myCon, "", WSREC.DBDir, "docilsu")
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
    ''' <summary>Finds a form's control by name (the designer's Friend fields are not visible from the test assembly).</summary>
    Public Function Ctl(Of T As Control)(f As Control, name As String) As T
        Return CType(f.Controls.Find(name, True).Single(), T)
    End Function
End Module

<CollectionDefinition("db")>
Public Class DbCollection
    Implements ICollectionFixture(Of DbFixture)
End Class

''' <summary>
''' Closes the message boxes the module shows, counts them and keeps their text (so that a test does not stop;
''' Mono's MessageBox form keeps the text in msgbox_text). A WinForms timer on the same thread also runs inside a modal loop.
''' </summary>
Public Class MessageCloser
    Implements IDisposable
    Private WithEvents tmr As New Timer With {.Interval = 100}
    Public Count As Integer
    Public Shared Texts As New List(Of String)

    Public Sub New()
        Texts.Clear()
        tmr.Start()
    End Sub

    Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.GetType().Name.Contains("MessageBox") Then
                Count += 1
                Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                Texts.Add(If(fi IsNot Nothing, fi.GetValue(f) & "", f.Text))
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
