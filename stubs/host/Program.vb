' Stand-in for the EMR host program (the real EMR loads this module; it cannot be had here).
' It does only the host's part: reads the settings file (config/braneTec.ini, pointing at this machine),
' opens the connection and fills the globals through the library's loaders, then calls the clsChunggu
' entry that its command line names and runs the message loop until the last form closes.
'   braneTecHost.exe [chunggu|op|resimsa|selfsingo] [settings.ini] [userID]
' It also starts the Comwel API stand-in server (stubs/ComwelServer) when the settings point it at this machine.
Imports System.IO
Imports braneTec
Imports cspModCommon.modCommon

Public Module Program

    <STAThread>
    Public Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        ' The EMR runs on Korean Windows: date input (yyyy-MM-dd) follows that culture's format.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ko-KR")
        Dim entry As String = If(args.Length > 0, args(0).ToLower, "chunggu")
        Dim appPath As String = AppDomain.CurrentDomain.BaseDirectory
        Dim ini As String = If(args.Length > 1, args(1), FindSettings(appPath))
        Dim userID As String = If(args.Length > 2, args(2), "")

        SettingsLoad(ini)
        If userID = "" Then userID = IniValue("User", "ID", "admin")
        ' Comwel API stand-in server (stubs/ComwelServer): started along when the settings address
        ' points at this machine.
        Dim comwelUrl = IniValue("Comwel", "ApiUrl")
        Dim comwel = If(comwelUrl.StartsWith("http://127.0.0.1"), New Comwel.ComwelServer(comwelUrl), Nothing)
        Dim usrR = UserLoad(userID)
        Dim chunggu As New clsChunggu
        Select Case entry
            Case "op" : chunggu.OpResimsa_Load("0")
            Case "resimsa" : chunggu.OpResimsa_Load("1")
            Case "selfsingo" : chunggu.SelfSingoStart()
            Case Else : chunggu.ChungguStart(appPath, usrR)
        End Select
        Application.Run(New LastFormContext)
    End Sub

    ''' <summary>Looks for config/braneTec.ini from the run folder upwards.</summary>
    Private Function FindSettings(ByVal dir As String) As String
        Dim d As New DirectoryInfo(dir)
        Do While d IsNot Nothing
            Dim f = Path.Combine(d.FullName, "config", "braneTec.ini")
            If File.Exists(f) Then Return f
            d = d.Parent
        Loop
        Throw New FileNotFoundException("config/braneTec.ini")
    End Function

    ''' <summary>Ends the message loop when every open form has closed.</summary>
    Private Class LastFormContext
        Inherits ApplicationContext
        Private WithEvents tmr As New Timer With {.Interval = 500, .Enabled = True}
        Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
            If Application.OpenForms.Count = 0 Then tmr.Stop() : ExitThread()
        End Sub
    End Class
End Module
