' EMR 공용 모듈 (DB 접근): MariaDB 를 MySql.Data 와 Dapper 로 쓴다.
Imports System.Data.Odbc
Imports System.Security.Cryptography
Imports Dapper
Imports MySql.Data.MySqlClient

Namespace cspModCommon

    Partial Public Module modCommon

        ''' <summary>dbName 의 DB 를 현재 DB 로 하고 (비면 연결의 기본 DB), 닫혀 있으면 연다.</summary>
        Private Sub UseDb(ByVal con As IDbConnection, ByVal dbName As String)
            If con.State <> ConnectionState.Open Then con.Open()
            If Trim(dbName & "") = "" Then dbName = New MySqlConnectionStringBuilder(con.ConnectionString).Database
            If Trim(dbName & "") <> "" AndAlso Not String.Equals(con.Database, Trim(dbName), StringComparison.OrdinalIgnoreCase) Then
                con.ChangeDatabase(Trim(dbName))
            End If
        End Sub

        ''' <summary>cspModels 의 행 모델이면 머리 붙은 열(gi_chart)을 속성(Chart)에 잇는다.</summary>
        Private Sub MapModel(ByVal t As Type)
            If t.Assembly Is GetType(cspModels.RowMap).Assembly Then cspModels.RowMap.Use(t)
        End Sub

        Public Function My_SELECT(ByVal con As IDbConnection, ByVal sql As String, Optional ByVal dbName As String = "",
                                  Optional ByVal prm As Object = Nothing) As DataTable
            UseDb(con, dbName)
            Dim dt As New DataTable
            Using rd = con.ExecuteReader(sql, prm)
                ' DataTable.Load 는 기본키 열로 행을 합쳐 버리므로, 어댑터처럼 읽은 행을 그대로 담는다.
                Call New ReaderAdapter().FillFrom(dt, rd)
            End Using
            Return dt
        End Function

        Private Class ReaderAdapter
            Inherits System.Data.Common.DataAdapter
            Public Function FillFrom(ByVal dt As DataTable, ByVal rd As IDataReader) As Integer
                Return Fill(dt, rd)
            End Function
        End Class

        ''' <summary>여러 SELECT 결과를 DataSet 으로 (표 이름 tableName, tableName1, ...).</summary>
        Public Function My_SELECT_dS(ByVal con As MySqlConnection, ByVal sql As String, ByVal dbName As String,
                                     Optional ByVal tableName As String = "Table") As DataSet
            UseDb(con, dbName)
            Dim ds As New DataSet
            Using da As New MySqlDataAdapter(sql, con)
                da.Fill(ds, tableName)
            End Using
            Return ds
        End Function

        ''' <summary>실행하고 영향받은 행 수를 돌려준다.</summary>
        Public Function My_EXECUTE(ByVal con As IDbConnection, ByVal sql As String, Optional ByVal dbName As String = "",
                                   Optional ByVal prm As Object = Nothing) As Integer
            UseDb(con, dbName)
            Return con.Execute(sql, prm)
        End Function

        Public Function DpQuery(Of T)(ByVal con As IDbConnection, ByVal sql As String, Optional ByVal prm As Object = Nothing,
                                      Optional ByVal dbName As String = "") As IEnumerable(Of T)
            UseDb(con, dbName)
            MapModel(GetType(T))
            Return con.Query(Of T)(sql, prm)
        End Function

        Public Function DpQueryFirst(Of T)(ByVal con As IDbConnection, ByVal sql As String, Optional ByVal prm As Object = Nothing,
                                           Optional ByVal dbName As String = "") As T
            UseDb(con, dbName)
            MapModel(GetType(T))
            Return con.QueryFirstOrDefault(Of T)(sql, prm)
        End Function

        Public Function DpQuerySingle(Of T)(ByVal con As IDbConnection, ByVal sql As String, Optional ByVal prm As Object = Nothing,
                                            Optional ByVal dbName As String = "") As T
            UseDb(con, dbName)
            MapModel(GetType(T))
            Return con.QuerySingleOrDefault(Of T)(sql, prm)
        End Function

        ''' <summary>work 를 한 트랜잭션으로 실행한다. 오류면 되돌리고, showError 면 알린 뒤 False.</summary>
        Public Function Transaction(ByVal con As IDbConnection, ByVal work As Action, Optional ByVal showError As Boolean = True) As Boolean
            UseDb(con, "")
            Dim tr = con.BeginTransaction()
            Try
                work()
                tr.Commit()
                Return True
            Catch ex As Exception
                tr.Rollback()
                ErrLog2(ex.ToString(), showError)
                Return False
            End Try
        End Function

        ''' <summary>Whether the table exists; if not and create, TableCreate makes it.</summary>
        Public Function TableExist(ByVal con As MySqlConnection, ByVal kind As String, ByVal dbName As String, ByVal table As String,
                                   Optional ByVal create As Boolean = False) As Boolean
            Dim n = CLng(My_SELECT(con, "SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = @db AND table_name = @tb",
                                   dbName, New With {.db = Trim(dbName), .tb = Trim(table)}).Rows(0)(0))
            If n > 0 Then Return True
            If create Then TableCreate(con, kind, dbName, table)
            Return create
        End Function

        Public Sub TableCreate(ByVal con As MySqlConnection, ByVal kind As String, ByVal dbName As String, ByVal tables() As String)
            For Each t In tables
                TableCreate(con, kind, dbName, t)
            Next
        End Sub

        ''' <summary>
        ''' Makes a table the code creates on demand (only when missing). Per-month and claim-run tables
        ''' (jr202612, cjy202612, gi1B01202612 ...) copy their template in cs2002 (db/20_templates.sql);
        ''' the others take their columns from TableDDL. A table that db/ makes has no entry there.
        ''' </summary>
        Public Sub TableCreate(ByVal con As MySqlConnection, ByVal kind As String, ByVal dbName As String, ByVal table As String)
            table = Trim(table).ToLower()
            Dim key = TableKey(table)
            Dim cols As String = Nothing
            If key <> table Then
                My_EXECUTE(con, $"CREATE TABLE IF NOT EXISTS `{table}` LIKE `cs2002`.`{key}_template`", dbName)
                Return
            End If
            If Not TableDDL.TryGetValue(key, cols) Then
                If TableExist(con, kind, dbName, table) Then Return
                Throw New ArgumentException("TableCreate: 구조가 없는 표 " & table)
            End If
            ' Columns after | form the primary key.
            Dim pk = cols.Split("|"c)
            ' Tables with many columns hold their strings as TEXT (row size limit of 65535 bytes).
            Dim cs = pk(0).Split(","c)
            Dim str = If(cs.Length > 60, " TEXT DEFAULT ''", " VARCHAR(255) DEFAULT ''")
            Dim defs As New List(Of String)
            For Each c In cs
                If c.EndsWith("_auto") AndAlso defs.Count = 0 Then
                    defs.Add(c & " BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY")
                ElseIf c.StartsWith("#") Then
                    defs.Add(c.Substring(1) & " DOUBLE DEFAULT 0")
                ElseIf c.StartsWith("*") Then
                    defs.Add(c.Substring(1) & " TEXT")
                ElseIf pk.Length > 1 AndAlso Array.IndexOf(pk(1).Split(","c), c) >= 0 Then
                    defs.Add(c & " VARCHAR(50) NOT NULL DEFAULT ''")
                Else
                    defs.Add(c & str)
                End If
            Next
            If pk.Length > 1 Then defs.Add($"PRIMARY KEY ({pk(1)})")
            My_EXECUTE(con, $"CREATE TABLE IF NOT EXISTS `{table}` ({String.Join(", ", defs)}) DEFAULT CHARSET=utf8mb4", dbName)
        End Sub

        ''' <summary>The table's kind: a fixed table's own name, or for a per-month or claim-run table its leading letters.</summary>
        Private Function TableKey(ByVal table As String) As String
            If TableDDL.ContainsKey(table) Then Return table
            Dim m = Text.RegularExpressions.Regex.Match(table, "^(cjr|cjc|cjs|cjy|cjn|ckb|jr|jc|js|jy|ji|jn|kb|ch|la|gi|gc|gs|gn|ge|gy|gt)[0-9a-z]")
            If Not m.Success Then Return table
            ' Claim copies (c...) and inpatient orders (ji) have the columns of the base table.
            Dim k = m.Groups(1).Value
            Select Case k
                Case "ji" : Return "jy"
                Case "cjr", "cjc", "cjs", "cjy", "cjn", "ckb" : Return k.Substring(1)
                Case Else : Return k
            End Select
        End Function

        ' ── 주민번호 암호화: MariaDB AES_ENCRYPT/AES_DECRYPT, 키는 설정 파일 [Crypt] Key ──
        Private ReadOnly Property CryptKey As String
            Get
                Return IniValue("Crypt", "Key")
            End Get
        End Property

        ''' <summary>값을 암호화하는 SQL 식 (따옴표 없이 바로 넣는다).</summary>
        Public Function Encryptsql(ByVal value As String) As String
            Return $"HEX(AES_ENCRYPT('{MySqlHelper.EscapeString(value & "")}', '{MySqlHelper.EscapeString(CryptKey)}'))"
        End Function

        ''' <summary>열을 복호화해 alias 로 돌려주는 SQL 식. 암호문이 아니면 값 그대로.</summary>
        Public Function Decryptsql(ByVal col As String, ByVal aliasName As String) As String
            Return $"IFNULL(CAST(AES_DECRYPT(UNHEX({col}), '{MySqlHelper.EscapeString(CryptKey)}') AS CHAR), {col}) AS {aliasName}"
        End Function

        ''' <summary>
        ''' enctype 이 암호화 표시("1"/"Y") 이고 값이 AES_ENCRYPT 의 HEX 이면 복호화한다. 아니면 값 그대로.
        ''' (MariaDB 방식: AES-128-ECB, 키를 16바이트로 XOR 접기, PKCS7)
        ''' </summary>
        Public Function DecryptValue(ByVal value As String, ByVal enctype As String) As String
            value = Trim(value & "")
            Dim et = UCase(Trim(enctype & ""))
            If (et <> "1" AndAlso et <> "Y") OrElse value.Length = 0 OrElse value.Length Mod 32 <> 0 OrElse
               Not Text.RegularExpressions.Regex.IsMatch(value, "^[0-9A-Fa-f]+$") Then Return value
            Dim key(15) As Byte
            Dim kb = Text.Encoding.UTF8.GetBytes(CryptKey)
            For i = 0 To kb.Length - 1
                key(i Mod 16) = key(i Mod 16) Xor kb(i)
            Next
            Dim data(value.Length \ 2 - 1) As Byte
            For i = 0 To data.Length - 1
                data(i) = Convert.ToByte(value.Substring(i * 2, 2), 16)
            Next
            Try
                Using aes = Security.Cryptography.Aes.Create()
                    aes.Mode = CipherMode.ECB : aes.Padding = PaddingMode.PKCS7 : aes.Key = key
                    Return Text.Encoding.UTF8.GetString(aes.CreateDecryptor().TransformFinalBlock(data, 0, data.Length))
                End Using
            Catch ex As CryptographicException
                Return value
            End Try
        End Function

        ' ── 제작사 계약 서버: 이 환경에는 없다. 대역은 언제나 거절한다 (계약 확인은 그대로 막힌다). ──
        ''' <summary>제작사 서버 접속. 언제나 "N" (접속 안 됨) 을 돌려주고 con 은 Nothing 이다.</summary>
        Public Function ServerConnect(ByRef con As OdbcConnection, ByVal port As String, ByVal dbName As String) As String
            con = Nothing
            Return "N 제작사 서버에 접속할 수 없습니다."
        End Function

        ''' <summary>제작사 서버 조회. 접속이 없으므로 언제나 실패(예외).</summary>
        Public Function ODBC_SELECT(ByVal con As OdbcConnection, ByVal sql As String, ByVal dbName As String) As DataTable
            Throw New InvalidOperationException("제작사 서버에 접속되어 있지 않습니다.")
        End Function
    End Module

End Namespace
