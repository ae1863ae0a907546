' Shared EMR module (settings, connection, session records): the host calls SettingsLoad(ini path),
' then UserLoad(user ID).
Imports System.IO
Imports MySql.Data.MySqlClient
Imports cspVarSetup
Imports cspVarSetup.VarSetup

Namespace cspModCommon

    Public Module modCommon
        Public myCon As MySqlConnection
        Public WSREC As New WSRECORD
        Public WKSREC(99) As clsVarSetup.KwaSuRec
        Public BasePath As String = ""
        Public COMNAME As String = Environment.MachineName
        Public USERNAME As String = ""
        Public BaseListData As New BaseListRecord
        Public Ref As New RefRecord

        ''' <summary>Settings file [section] -> (key -> value)</summary>
        Friend Ini As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)

        ''' <summary>Base list items like BaseListData (names used by the checks).</summary>
        Public ReadOnly Property BaseListR As BaseListRecord
            Get
                Return BaseListData
            End Get
        End Property

        Public Function IniValue(section As String, key As String, Optional def As String = "") As String
            Dim sec As Dictionary(Of String, String) = Nothing
            Dim v As String = Nothing
            If Ini.TryGetValue(section, sec) AndAlso sec.TryGetValue(key, v) Then Return v.Replace("{BasePath}", BasePath)
            Return def
        End Function

        ''' <summary>
        ''' Reads the settings file, opens myCon and fills WSREC (setup '00' rows + settings file),
        ''' WKSREC (setup site rows) and the base list (baselist).
        ''' </summary>
        Public Sub SettingsLoad(ByVal iniPath As String)
            Ini.Clear()
            Dim sec As Dictionary(Of String, String) = Nothing
            For Each raw In File.ReadAllLines(iniPath, Text.Encoding.UTF8)
                Dim l = raw.Trim()
                If l = "" OrElse l.StartsWith(";") OrElse l.StartsWith("#") Then Continue For
                If l.StartsWith("[") AndAlso l.EndsWith("]") Then
                    sec = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    Ini(l.Substring(1, l.Length - 2).Trim()) = sec
                ElseIf sec IsNot Nothing AndAlso l.Contains("=") Then
                    Dim p = l.IndexOf("="c)
                    sec(l.Substring(0, p).Trim()) = l.Substring(p + 1).Trim()
                End If
            Next

            BasePath = IniValue("Path", "BasePath")
            If BasePath = "" Then BasePath = AppDomain.CurrentDomain.BaseDirectory
            BasePath = BasePath.TrimEnd("\"c, "/"c)

            Dim cs As New MySqlConnectionStringBuilder With {
                .Server = IniValue("DB", "Server", "127.0.0.1"), .Port = CUInt(Val(IniValue("DB", "Port", "3306"))),
                .UserID = IniValue("DB", "User"), .Password = IniValue("DB", "Password"),
                .Database = IniValue("DB", "DBDir"), .AllowUserVariables = True, .CharacterSet = "utf8mb4",
                .SslMode = MySqlSslMode.None, .AllowPublicKeyRetrieval = True, .ConvertZeroDateTime = True}
            ConnString = cs.ConnectionString
            myCon = New MySqlConnection(ConnString)
            myCon.Open()

            ' Every string field starts as "", then the setup table and the settings file write over
            ' it in that order.
            Dim setup = My_SELECT(myCon, "SELECT su_kwamok, su_no, su_value FROM setup", IniValue("DB", "DBDir"))
            For Each f In GetType(WSRECORD).GetFields()
                If f.FieldType Is GetType(String) Then f.SetValue(WSREC, "")
                If f.Name.StartsWith("Setup") Then
                    Dim no = Format(CInt(f.Name.Substring(5)), "000")
                    Dim r = setup.Select($"su_kwamok = '00' AND su_no = '{no}'")
                    If r.Length > 0 Then f.SetValue(WSREC, Trim(r(0)("su_value") & ""))
                End If
                For Each s In {"DB", "WSREC"}
                    Dim v = IniValue(s, f.Name, Nothing)
                    If v Is Nothing Then Continue For
                    If f.FieldType Is GetType(Boolean) Then
                        f.SetValue(WSREC, v.ToUpper() = "Y" OrElse v = "1" OrElse v.ToUpper() = "TRUE")
                    Else
                        f.SetValue(WSREC, v)
                    End If
                Next
            Next

            ' Sites: su_kwamok '01'..'99'. Named items are su_no 001~014, kSetupN is su_no 100+N.
            Dim names = {"", "Yoyangno", "SYoyangNo", "SaupNo", "SangHo", "Daepyo", "ChungName", "ChungJuminNo",
                         "Boho", "TelNo", "Address", "PostNo", "EdiID", "EdiAcceptID"}
            For i = 0 To UBound(WKSREC)
                Dim boxed As ValueType = New clsVarSetup.KwaSuRec
                Dim saup = Format(i, "00")
                Dim rows = setup.Select($"su_kwamok = '{saup}'")
                For Each f In GetType(clsVarSetup.KwaSuRec).GetFields()
                    Dim no = If(f.Name.StartsWith("kSetup"), 100 + CInt(f.Name.Substring(6)), Array.IndexOf(names, f.Name))
                    Dim v = ""
                    If f.Name = "Saup" Then v = If(rows.Length > 0, saup, "")
                    For Each r In rows
                        If Val(r("su_no") & "") = no AndAlso no > 0 Then v = Trim(r("su_value") & "")
                    Next
                    f.SetValue(boxed, v)
                Next
                WKSREC(i) = CType(boxed, clsVarSetup.KwaSuRec)
            Next

            clsBaseList.Load()
        End Sub

        Friend ConnString As String = ""

        ''' <summary>Reads and returns the user (users table) and sets USERNAME.</summary>
        Public Function UserLoad(ByVal userID As String) As clsVarSetup.userRecord
            Dim u As New clsVarSetup.userRecord With {.ID = userID, .Name = "", .Part = "", .aPrint = ""}
            Dim dt = My_SELECT(myCon, "SELECT * FROM users WHERE us_id = @id", WSREC.DBDir, New With {.id = userID})
            If dt.Rows.Count > 0 Then
                u.Name = Trim(dt.Rows(0)("us_name") & "")
                u.Part = Trim(dt.Rows(0)("us_part") & "")
                u.aPrint = Trim(dt.Rows(0)("us_aprint") & "")
            End If
            USERNAME = If(u.Name = "", userID, u.Name)
            Return u
        End Function

        ''' <summary>Writes a login record and returns its number (ll_auto).</summary>
        Public Function LoginLogInsert(ByVal usrR As clsVarSetup.userRecord, ByVal menu As String) As Long
            TableExist(myCon, "", WSREC.DBDir, "loginlog", True)
            My_EXECUTE(myCon, "INSERT INTO loginlog (ll_id, ll_name, ll_menu, ll_comname, ll_login) VALUES (@id, @name, @menu, @com, NOW())",
                       WSREC.DBDir, New With {.id = usrR.ID & "", .name = usrR.Name & "", menu, .com = COMNAME})
            Return CLng(My_SELECT(myCon, "SELECT LAST_INSERT_ID()", WSREC.DBDir).Rows(0)(0))
        End Function

        ''' <summary>Name of a code (codemyung: cm_kind, cm_code, cm_name), or "".</summary>
        Public Function CodeMyungSeek(ByVal kind As String, ByVal code As String, Optional ByVal withCode As Boolean = False,
                                      Optional ByVal sep As String = "", Optional ByVal nameOnly As Boolean = False) As String
            Dim dt = My_SELECT(myCon, "SELECT cm_name FROM codemyung WHERE cm_kind = @kind AND cm_code = @code",
                               WSREC.DBDir, New With {kind, code})
            Dim name = If(dt.Rows.Count > 0, Trim(dt.Rows(0)(0) & ""), "")
            Return If(withCode, Trim(code) & If(sep = "", " ", sep) & name, name)
        End Function
    End Module

End Namespace
