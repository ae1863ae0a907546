' EMR common module (database access): MariaDB through MySql.Data and Dapper.
Imports System.Data.Odbc
Imports System.Security.Cryptography
Imports Dapper
Imports MySql.Data.MySqlClient

Namespace cspModCommon

    Partial Public Module modCommon

        ''' <summary>Makes dbName the current database (blank: the connection's default) and opens a closed connection.</summary>
        Private Sub UseDb(ByVal con As IDbConnection, ByVal dbName As String)
            If con.State <> ConnectionState.Open Then con.Open()
            If Trim(dbName & "") = "" Then dbName = New MySqlConnectionStringBuilder(con.ConnectionString).Database
            If Trim(dbName & "") <> "" AndAlso Not String.Equals(con.Database, Trim(dbName), StringComparison.OrdinalIgnoreCase) Then
                con.ChangeDatabase(Trim(dbName))
            End If
        End Sub

        ''' <summary>For a cspModels row model, maps the prefixed columns (gi_chart) to its properties (Chart).</summary>
        Private Sub MapModel(ByVal t As Type)
            If t.Assembly Is GetType(cspModels.RowMap).Assembly Then cspModels.RowMap.Use(t)
        End Sub

        Public Function My_SELECT(ByVal con As IDbConnection, ByVal sql As String, Optional ByVal dbName As String = "",
                                  Optional ByVal prm As Object = Nothing) As DataTable
            UseDb(con, dbName)
            Dim dt As New DataTable
            Using rd = con.ExecuteReader(sql, prm)
                ' DataTable.Load merges rows on key columns: keep every row read, as an adapter does.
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

        ''' <summary>Several SELECT results as a DataSet (tables tableName, tableName1, ...).</summary>
        Public Function My_SELECT_dS(ByVal con As MySqlConnection, ByVal sql As String, ByVal dbName As String,
                                     Optional ByVal tableName As String = "Table") As DataSet
            UseDb(con, dbName)
            Dim ds As New DataSet
            Using da As New MySqlDataAdapter(sql, con)
                da.Fill(ds, tableName)
            End Using
            Return ds
        End Function

        ''' <summary>Executes and returns the number of rows affected.</summary>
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

        ''' <summary>Runs work in one transaction. On an error it rolls back, tells the user when showError, and returns False.</summary>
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
        ''' (jr202612, cjy202612, gi1B01202612 ...) copy their template in the main database (db/20_templates.sql);
        ''' the others take their columns from TableDDL. A table that db/ makes has no entry there.
        ''' </summary>
        Public Sub TableCreate(ByVal con As MySqlConnection, ByVal kind As String, ByVal dbName As String, ByVal table As String)
            table = Trim(table).ToLower()
            Dim key = TableKey(table)
            Dim cols As String = Nothing
            If key <> table Then
                My_EXECUTE(con, $"CREATE TABLE IF NOT EXISTS `{table}` LIKE `{WSREC.DBDir}`.`{key}_template`", dbName)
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

        ' ---- Resident number encryption: MariaDB AES_ENCRYPT/AES_DECRYPT, key from the settings file [Crypt] Key ----
        Private ReadOnly Property CryptKey As String
            Get
                Return IniValue("Crypt", "Key")
            End Get
        End Property

        ''' <summary>SQL expression that encrypts the value (inserted as it is, without quotes).</summary>
        Public Function Encryptsql(ByVal value As String) As String
            Return $"HEX(AES_ENCRYPT('{MySqlHelper.EscapeString(value & "")}', '{MySqlHelper.EscapeString(CryptKey)}'))"
        End Function

        ''' <summary>SQL expression that decrypts the column as alias; a value that is not encrypted comes back as it is.</summary>
        Public Function Decryptsql(ByVal col As String, ByVal aliasName As String) As String
            Return $"IFNULL(CAST(AES_DECRYPT(UNHEX({col}), '{MySqlHelper.EscapeString(CryptKey)}') AS CHAR), {col}) AS {aliasName}"
        End Function

        ''' <summary>
        ''' Decrypts the value when enctype marks it encrypted ("1"/"Y") and it is AES_ENCRYPT hex; otherwise the value as it is.
        ''' (MariaDB's way: AES-128-ECB, the key XOR-folded to 16 bytes, PKCS7)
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

        ' The maker's contract server (stand-in): it is reached and refuses this site. Its contract table cs
        ' holds for the care number asked the row of an ended A/S contract (cs_gubun 001, cs_etc1 = '1'); no
        ' other table (programlicense...) holds a row for the site.
        ''' <summary>Connects to the maker's server: always "Y"; con is a connection object that is never opened.</summary>
        Public Function ServerConnect(ByRef con As OdbcConnection, ByVal port As String, ByVal dbName As String) As String
            con = New OdbcConnection()
            Return "Y"
        End Function

        ''' <summary>Answers a SELECT sent to the maker's server with the rows of the refusing server that its WHERE keeps.</summary>
        Public Function ODBC_SELECT(ByVal con As OdbcConnection, ByVal sql As String, ByVal dbName As String) As DataTable
            Dim m = Text.RegularExpressions.Regex.Match(sql, "^\s*SELECT\s+(.+?)\s+FROM\s+(\w+)(?:\s+WHERE\s+(.+?))?\s*$", Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Singleline)
            If Not m.Success Then Throw New ArgumentException("ODBC_SELECT: " & sql)
            Dim cols = m.Groups(1).Value.Split(","c).Select(Function(c) Trim(c)).ToArray()
            Dim dt As New DataTable(m.Groups(2).Value)
            If String.Equals(dt.TableName, "cs", StringComparison.OrdinalIgnoreCase) Then
                dt.Columns.Add("cs_gubun") : dt.Columns.Add("cs_code") : dt.Columns.Add("cs_etc1")
                dt.Rows.Add("001", Text.RegularExpressions.Regex.Match(sql, "cs_code\s*=\s*'([^']*)'", Text.RegularExpressions.RegexOptions.IgnoreCase).Groups(1).Value, "1")
            ElseIf cols(0) <> "*" Then
                For Each c In cols : dt.Columns.Add(c) : Next
            End If
            If m.Groups(3).Success AndAlso dt.Rows.Count > 0 Then dt.DefaultView.RowFilter = m.Groups(3).Value.Replace(vbCr, " ").Replace(vbLf, " ")
            Return If(cols(0) = "*", dt.DefaultView.ToTable(), dt.DefaultView.ToTable(dt.TableName, False, cols))
        End Function
    End Module

End Namespace
