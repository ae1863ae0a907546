' Stands in for the EMR's cspSeek. Lookup windows (loaded late through DllReflection("cspSeek.dll", "clsSeek")): diagnosis and base
' code (dp) pickers, drug information.
Imports MySql.Data.MySqlClient
Imports cspModCommon.modCommon

Namespace cspSeek

    Public Class clsSeek

        ''' <summary>
        ''' Diagnosis lookup: shows the diagnoses (sk, oriental hsk) starting with skCode in use on
        ''' Ymd and returns the chosen code and name in skCode and skMyung. Gubun "완전코드" leaves out
        ''' incomplete codes (sk_imperfect = '1'). skCode is "" when nothing is chosen.
        ''' </summary>
        Public Sub SkSearch(ByVal WSREC As Object, ByVal con As MySqlConnection, ByVal Yh As String, ByRef skCode As String,
                            ByRef skMyung As String, ByVal Gubun As String, ByVal Ymd As String)
            Dim sql As String = " SELECT sk_code AS 상병코드, sk_kormyung AS 상병명, sk_kwamok AS 과목, sk_ymd AS 적용일자 FROM " &
                                If(UCase(Yh) = "H", "hsk", "sk") &
                                " WHERE REPLACE(sk_code, '.', '') LIKE @Code AND sk_ymd <= @Ymd AND (sk_etc1 = '' OR sk_etc1 > @Ymd) " &
                                If(Gubun = "완전코드", " AND sk_imperfect <> '1' ", "") &
                                " ORDER BY sk_code ASC, sk_ymd DESC "
            Dim dt = My_SELECT(con, sql, WSREC.DBDir, New With {.Code = Replace(Trim(skCode & ""), ".", "") & "%", .Ymd = Ymd})
            Dim r = Pick("상병조회 (" & Gubun & ")", dt)
            skCode = If(r Is Nothing, "", Trim(r(0) & ""))
            skMyung = If(r Is Nothing, "", Trim(r(1) & ""))
        End Sub

        ''' <summary>
        ''' Base code (dp) lookup: shows the codes of dpGubun and returns the chosen code in
        ''' returnString ("" when none).
        ''' </summary>
        Public Sub dpSearch(ByVal WSREC As Object, ByVal con As MySqlConnection, ByVal ysCode As String, ByVal dpGubun As String,
                            ByRef returnString As String)
            Dim dt = My_SELECT(con, " SELECT dp_code AS 코드, dp_myung AS 명칭, dp_chamgo AS 참고 FROM dp WHERE dp_gubun = @Gubun " &
                                    " AND dp_code LIKE @Code ORDER BY dp_code ", WSREC.DBDir,
                               New With {.Gubun = dpGubun, .Code = Trim(ysCode & "") & "%"})
            Dim r = Pick("기준코드 조회", dt)
            returnString = If(r Is Nothing, "", Trim(r(0) & ""))
        End Sub

        ''' <summary>
        ''' Drug information: shows the name, ingredient and start date history per code from the
        ''' drug price file (for institution Yoyangno).
        ''' </summary>
        Public Sub MediInfo(ByVal WSREC As Object, ByVal con As MySqlConnection, ByVal Code As String, ByVal BasePath As String,
                            ByVal Yoyangno As String)
            If Trim(Code & "") = "" Then Exit Sub
            Dim dt = My_SELECT(con, " SELECT ya_code AS 코드, ya_myung AS 약품명, ya_sungbun AS 주성분코드, ya_ymd AS 적용일자 FROM yakga " &
                                    " WHERE ya_code = @Code ORDER BY ya_ymd DESC ", WSREC.DBDir, New With {.Code = Trim(Code)})
            If dt.Rows.Count = 0 Then
                Msg("의약품 정보가 없습니다. (" & Code & ")", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
            Pick("의약품정보조회 (요양기관 " & Yoyangno & ")", dt)
        End Sub

        ''' <summary>
        ''' Shows dt as a table and returns the row chosen by double-click or Enter (Nothing when
        ''' closed).
        ''' </summary>
        Private Function Pick(ByVal Title As String, ByVal dt As DataTable) As DataRow
            Dim picked As DataRow = Nothing
            Using f As New Form With {.Text = Title, .Size = New Size(640, 480), .StartPosition = FormStartPosition.CenterScreen, .KeyPreview = True}
                Dim g As New DataGridView With {.Dock = DockStyle.Fill, .DataSource = dt, .ReadOnly = True, .AllowUserToAddRows = False,
                                                .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False,
                                                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}
                Dim choose = Sub()
                                 If g.CurrentRow Is Nothing Then Exit Sub
                                 picked = dt.Rows(g.CurrentRow.Index)
                                 f.Close()
                             End Sub
                AddHandler g.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then choose()
                AddHandler f.KeyDown, Sub(s, e)
                                          If e.KeyCode = Keys.Enter Then e.Handled = True : choose()
                                          If e.KeyCode = Keys.Escape Then f.Close()
                                      End Sub
                f.Controls.Add(g)
                f.ShowDialog()
            End Using
            Return picked
        End Function
    End Class

End Namespace
