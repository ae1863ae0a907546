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

    ''' <summary>Calls a private handler of the form (grid events and the like).</summary>
    Public Sub Handler(f As Object, name As String, sender As Object, e As EventArgs)
        f.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(f, {sender, e})
        Application.DoEvents()
    End Sub

    ''' <summary>Calls a private method of the screen and returns the argument array (with the ByRef arguments back).</summary>
    Public Function CallPrivate(f As Object, name As String, ParamArray args As Object()) As Object()
        f.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, args)
        Return args
    End Function

    ''' <summary>Clicks a form's button, a ButtonX or a menu item.</summary>
    Public Sub Press(f As Form, name As String)
        Dim b = f.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(f)
        If TypeOf b Is Button Then
            CType(b, Button).PerformClick()
        Else
            GetType(DevComponents.DotNetBar.BaseItem).GetMethod("RaiseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(b, Nothing)
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>A left click on a grid cell.</summary>
    Public Function Click(sheet As FarPoint.Win.Spread.SheetView, row As Integer, col As Integer) As FarPoint.Win.Spread.CellClickEventArgs
        Return New FarPoint.Win.Spread.CellClickEventArgs(sheet, row, col, 0, 0, MouseButtons.Left, False, False)
    End Function

    ''' <summary>Splits an EDI file into its records (lines) as bytes.</summary>
    Public Function Records(file As String) As List(Of Byte())
        Dim all = IO.File.ReadAllBytes(file), list As New List(Of Byte()), st = 0
        For i = 0 To all.Length - 1
            If all(i) = 10 Then
                Dim en = If(i > st AndAlso all(i - 1) = 13, i - 1, i)
                list.Add(all.Skip(st).Take(en - st).ToArray())
                st = i + 1
            End If
        Next
        Return list
    End Function

    ''' <summary>A KS C 5601 field of a record.</summary>
    Public Function Field(rec As Byte(), start As Integer, len As Integer) As String
        Return KSC.GetString(rec, start, len)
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
