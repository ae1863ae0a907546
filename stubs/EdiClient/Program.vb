' Stand-in for the outside EDI programs that the module starts and that cannot be had here:
'   the health-insurance agency's claim program (c:\hira\ddmd\bin: exam, examsnd, dmdsndui, preexam, examerr, log,
'   ntcrcvui, ntcgenui), the KT VAN client (<EdiSendDir without TR\GEN_IN\>\ui\bin: sndmap, sendui, senderr, rcvui,
'   config, confui, truiver; its WEB mode's Wktitcp.DLL has no stand-in) and the programs started from the base
'   folder (PrjSuchong, PrjBowanyo, PrjBowanJe). One source built to every name; what it does follows its own name:
'   conversion lists the claim files of the send folder, sending moves them to a "sent" folder, receiving moves the
'   files of an inbox folder to the receive folder, and the other names show their log. Every start is logged
'   (<root>\Log\<name>.log) and shown in a small window that closes itself after 30 seconds.
Imports System.IO
Imports System.Linq

Public Module Program

    Private ReadOnly Stamp As String = Format(Now, "yyyyMMddHHmmss")

    Public Sub Main(ByVal args() As String)
        ' The module names its programs with backslashes, which stay in the path that Mono hands on.
        ' A relative name (c:\hira\... under Mono) is started with its own folder as the working folder.
        Dim exe = Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, Path.DirectorySeparatorChar)
        exe = If(File.Exists(exe), Path.GetFullPath(exe), Path.Combine(Environment.CurrentDirectory, Path.GetFileName(exe)))
        Dim self = Path.GetFileNameWithoutExtension(exe), binDir = Path.GetDirectoryName(exe)
        Dim arg = String.Join(" ", args).Trim()
        Dim report As String
        Dim root As String

        Select Case self.ToLower()
            Case "exam", "examsnd", "dmdsndui", "preexam", "examerr", "log", "ntcrcvui", "ntcgenui"
                ' Agency program: <root>\bin\x.exe; its folders come from <root>\conf\ddmd.properties.
                root = Path.GetDirectoryName(binDir)
                Dim conf = Properties(Path.Combine(root, "conf", "ddmd.properties"))
                Dim sendDir = Folder(conf, "compatibility.dmd.dir"), recvDir = Folder(conf, "compatibility.ntc.dir")
                Select Case self.ToLower()
                    Case "exam" : report = List("변환 점검", sendDir)
                    Case "examsnd" : report = List("변환", sendDir) & MoveAll("송신", sendDir, Path.Combine(root, "sent", Stamp))
                    Case "dmdsndui" : report = MoveAll("송신", sendDir, Path.Combine(root, "sent", Stamp))
                    Case "ntcrcvui" : report = MoveAll("수신", Path.Combine(root, "inbox"), recvDir)
                    Case "ntcgenui" : report = List("수신 변환", recvDir)
                    Case Else : report = LogText(root)
                End Select
            Case "prjsuchong", "prjbowanyo", "prjbowanje"
                ' Programs kept in the module's base folder, started with the user's ID.
                root = binDir
                report = "사용자 " & arg & " 로 시작했습니다." & vbCrLf & LogText(root)
            Case Else
                ' VAN client: <root>\ui\bin\x.exe; it sends from <root>\TR\GEN_IN.
                root = Path.GetDirectoryName(Path.GetDirectoryName(binDir))
                Dim sendDir = Path.Combine(root, "TR", "GEN_IN")
                Select Case self.ToLower() & " " & arg
                    Case "sndmap " : report = List("변환", sendDir)
                    Case "sendui 1" : report = MoveAll("송신", sendDir, Path.Combine(root, "TR", "SENT", Stamp))
                    Case "rcvui 1" : report = MoveAll("수신", Path.Combine(root, "INBOX"), Path.Combine(root, "TR", "GEN_OUT"))
                    Case "config ", "confui 1", "confui 2", "truiver "
                        report = "송신 폴더 : " & sendDir & vbCrLf & "수신 폴더 : " & Path.Combine(root, "TR", "GEN_OUT")
                    Case Else : report = LogText(root)
                End Select
        End Select

        Dim logDir = Path.Combine(root, "Log")
        Directory.CreateDirectory(logDir)
        File.AppendAllText(Path.Combine(logDir, self & ".log"),
                           Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & self & " " & arg & vbCrLf & report & vbCrLf)
        Console.WriteLine(report)
        Show(self & " (대역 프로그램)", report)
    End Sub

    ''' <summary>key=value lines of a properties file (sections ignored).</summary>
    Private Function Properties(ByVal file As String) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        If IO.File.Exists(file) Then
            For Each l In IO.File.ReadAllLines(file).Where(Function(x) x.Contains("="))
                d(l.Substring(0, l.IndexOf("="c)).Trim()) = l.Substring(l.IndexOf("="c) + 1).Trim()
            Next
        End If
        Return d
    End Function

    Private Function Folder(ByVal conf As Dictionary(Of String, String), ByVal key As String) As String
        Dim v As String = Nothing
        Return If(conf.TryGetValue(key, v), v.Replace("\"c, Path.DirectorySeparatorChar), "")
    End Function

    Private Function Files(ByVal dir As String) As String()
        If dir = "" OrElse Not Directory.Exists(dir) Then Return {}
        Return Directory.GetFiles(dir).OrderBy(Function(f) f).ToArray()
    End Function

    Private Function List(ByVal what As String, ByVal dir As String) As String
        Dim fs = Files(dir)
        Return what & " : " & dir & " 의 " & fs.Length & "개 파일" & vbCrLf &
               String.Concat(fs.Select(Function(f) "  " & Path.GetFileName(f) & " (" & New FileInfo(f).Length & " bytes)" & vbCrLf))
    End Function

    Private Function MoveAll(ByVal what As String, ByVal src As String, ByVal dst As String) As String
        Dim fs = Files(src)
        If fs.Length > 0 Then Directory.CreateDirectory(dst)
        For Each f In fs
            Dim target = Path.Combine(dst, Path.GetFileName(f))
            If File.Exists(target) Then File.Delete(target)
            File.Move(f, target)
        Next
        Return what & " : " & src & " → " & dst & ", " & fs.Length & "개 파일" & vbCrLf &
               String.Concat(fs.Select(Function(f) "  " & Path.GetFileName(f) & vbCrLf))
    End Function

    ''' <summary>The last lines the stand-ins have logged under root.</summary>
    Private Function LogText(ByVal root As String) As String
        Dim logDir = Path.Combine(root, "Log")
        If Not Directory.Exists(logDir) Then Return "기록이 없습니다."
        Dim lines = Directory.GetFiles(logDir, "*.log").SelectMany(Function(f) File.ReadAllLines(f)).ToArray()
        Return String.Join(vbCrLf, lines.Skip(Math.Max(0, lines.Length - 40)))
    End Function

    Private Sub Show(ByVal title As String, ByVal text As String)
        Try
            Using f As New Form With {.Text = title, .Size = New Size(640, 400), .StartPosition = FormStartPosition.CenterScreen}
                f.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Text = text})
                Dim tmr As New Timer With {.Interval = 30000}
                AddHandler tmr.Tick, Sub() f.Close()
                tmr.Start()
                Application.Run(f)
            End Using
        Catch ex As Exception
            ' No display: the log and the console keep the report.
        End Try
    End Sub
End Module
