' Shared EMR classes: combo values, text wrapping, separate connections, base list, claim closing
' state, logs and upload, grid code events.
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Imports cspVarSetup

Namespace cspModCommon

    ''' <summary>Combo item: shown text and several values.</summary>
    Public Class ComboItem
        Public Property Text As String
        Public Property Values As Object()
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class CsString
        ''' <summary>
        ''' Splits text into lines that fit width pixels (line breaks also split).
        ''' </summary>
        Public Shared Function SplitWidth(ByVal text As String, ByVal font As Font, ByVal width As Integer) As List(Of String)
            Dim lines As New List(Of String)
            For Each para In (text & "").Replace(vbCrLf, vbLf).Split(CChar(vbLf))
                Dim cur = ""
                For Each ch In para
                    If cur <> "" AndAlso TextRenderer.MeasureText(cur & ch, font).Width > width Then
                        lines.Add(cur) : cur = ""
                    End If
                    cur &= ch
                Next
                lines.Add(cur)
            Next
            Return lines
        End Function
    End Class

    ''' <summary>
    ''' Separate connection (to dbName with the server and user of the settings file).
    ''' </summary>
    Public Class CsMaria
        Implements IDisposable
        Public ReadOnly Property Conn As MySqlConnection

        Public Sub New(ByVal dbName As String)
            Dim b As New MySqlConnectionStringBuilder(modCommon.ConnString) With {.Database = dbName}
            Conn = New MySqlConnection(b.ConnectionString)
            Conn.Open()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Conn.Dispose()
        End Sub
    End Class

    ''' <summary>One base list item: in use or not, and its values.</summary>
    Public Class BaseListItem
        Public 사용 As Boolean
        Public 인증키 As String = ""
        Public 핀코드 As String = ""
    End Class

    Public Class BaseList계산
        Public 자보첩약오류제외, 외래치매검사1년 As Boolean
    End Class

    Public Class BaseList청구
        Public 테스트 As Boolean
    End Class

    ''' <summary>
    ''' Contents of the baselist table (bl_gubun, bl_name, bl_value1, bl_value2). In use when a row
    ''' exists.
    ''' </summary>
    Public Class BaseListRecord
        Public 계산 As New BaseList계산
        Public 청구 As New BaseList청구
        Public 산재API연동 As New BaseListItem
        Public 최대일투 As New BaseListItem
        Public 청구마감 As New BaseListItem
        Public 점검표작성기준 As New BaseListItem
    End Class

    ''' <summary>Reads, turns on and turns off base list items (baselist table).</summary>
    Public Class clsBaseList
        Public Shared Function Exists(ByVal gubun As String, ByVal name As String) As Boolean
            Return modCommon.My_SELECT(modCommon.myCon, "SELECT 1 FROM baselist WHERE bl_gubun = @gubun AND bl_name = @name",
                                       modCommon.WSREC.DBDir, New With {gubun, name}).Rows.Count > 0
        End Function

        Public Shared Sub Replace(ByVal gubun As String, ByVal name As String)
            If Exists(gubun, name) Then Return
            modCommon.My_EXECUTE(modCommon.myCon, "INSERT INTO baselist (bl_gubun, bl_name) VALUES (@gubun, @name)",
                                 modCommon.WSREC.DBDir, New With {gubun, name})
            Load()
        End Sub

        Public Shared Sub Delete(ByVal gubun As String, ByVal name As String)
            modCommon.My_EXECUTE(modCommon.myCon, "DELETE FROM baselist WHERE bl_gubun = @gubun AND bl_name = @name",
                                 modCommon.WSREC.DBDir, New With {gubun, name})
            Load()
        End Sub

        ''' <summary>
        ''' Refills BaseListData (gubun calculation, claims, industrial accident, checks).
        ''' </summary>
        Public Shared Sub Load()
            modCommon.TableExist(modCommon.myCon, "", modCommon.WSREC.DBDir, "baselist", True)
            Dim dt = modCommon.My_SELECT(modCommon.myCon, "SELECT bl_gubun, bl_name, bl_value1, bl_value2 FROM baselist", modCommon.WSREC.DBDir)
            Dim d As New BaseListRecord
            Dim item = Function(g As String, n As String) As BaseListItem
                           Dim r = dt.Select($"bl_gubun = '{g}' AND bl_name = '{n}'")
                           If r.Length = 0 Then Return New BaseListItem
                           Return New BaseListItem With {.사용 = True, .인증키 = Trim(r(0)("bl_value1") & ""), .핀코드 = Trim(r(0)("bl_value2") & "")}
                       End Function
            d.계산.자보첩약오류제외 = item("계산", "자보첩약오류제외").사용
            d.계산.외래치매검사1년 = item("계산", "외래치매검사1년").사용
            d.청구.테스트 = item("청구", "테스트").사용
            d.산재API연동 = item("산재", "산재API연동")
            d.최대일투 = item("점검", "최대일투")
            d.청구마감 = item("청구", "청구마감")
            d.점검표작성기준 = item("점검", "점검표작성기준")
            modCommon.BaseListData = d
        End Sub
    End Class

    ''' <summary>Claim progress state per patient (pstatus).</summary>
    Public Class clsEnd
        Public Shared Sub pStatusSave(ByVal gubun As String, ByVal chart As String, ByVal chk As Object, ByVal chungymd As String,
                                      ByVal teymd As String, ByVal usrR As clsVarSetup.userRecord, ByVal saup As String)
            modCommon.TableExist(modCommon.myCon, "", modCommon.WSREC.DBDir, "pstatus", True)
            modCommon.My_EXECUTE(modCommon.myCon,
                "DELETE FROM pstatus WHERE ps_gubun = @gubun AND ps_saup = @saup AND ps_chart = @chart AND ps_chungymd = @chungymd; " &
                "INSERT INTO pstatus (ps_gubun, ps_saup, ps_chart, ps_chungymd, ps_teymd, ps_status, ps_id, ps_time) " &
                "VALUES (@gubun, @saup, @chart, @chungymd, @teymd, @chk, @id, NOW())", modCommon.WSREC.DBDir,
                New With {gubun, saup, chart, chungymd, teymd, .chk = CStr(chk & ""), .id = usrR.ID & ""})
        End Sub
    End Class

    ''' <summary>Stands in for the EMR's logs and claim upload service (modCommon.Ref.CspLogs).</summary>
    Public Class RefRecord
        Public CspLogs As New CspLogsService
    End Class

    Public Class CspLogsService
        ''' <summary>Writes the error to the error log file.</summary>
        Public Function LoggingErrorAsync(ByVal ex As Exception) As Task
            Return Task.Run(Sub() modCommon.ErrLog2(ex.ToString(), False))
        End Function

        ''' <summary>
        ''' Uploads one prepared claim as JSON into the chupload table. Failures go to onError.
        ''' </summary>
        Public Sub UploadCh(ByVal dto As Object, ByVal onError As Action(Of Exception))
            ' Called from a background task (APISendService), so it uploads on its own connection,
            ' not the screens' myCon.
            Try
                Using db As New CsMaria(modCommon.WSREC.DBDir)
                    modCommon.TableExist(db.Conn, "", modCommon.WSREC.DBDir, "chupload", True)
                    modCommon.My_EXECUTE(db.Conn, "INSERT INTO chupload (cu_time, cu_id, cu_data) VALUES (NOW(), @id, @data)",
                                         modCommon.WSREC.DBDir, New With {.id = modCommon.USERNAME, .data = JsonConvert.SerializeObject(dto)})
                End Using
            Catch ex As Exception
                If onError IsNot Nothing Then onError(ex)
            End Try
        End Sub
    End Class

    ''' <summary>Grid code entry events (combo closed, Enter).</summary>
    Public Class Event_SpreadCodeSearch
        Public Structure DataStruct
            Public sprRow As Integer
            Public sprCol As Integer
            Public Code As String
        End Structure
        Public Event SprComboCloseUp(ByVal e As DataStruct)
        Public Event SprKeyEnter(ByVal e As DataStruct)
    End Class

End Namespace
