' Imports the EDI text files I010 and I020 from the accept directory into the MySQL tables i010
' and i020. Each reader decodes the file as Korean ks_c_5601-1987 and cuts each line into
' fixed-position fields. Amounts that are not numeric are set to 0. For each line with a non-blank
' key field it builds one REPLACE INTO statement, escaping text through SqlText, and runs it on
' the shared myCon connection via My_EXECUTE. The file is deleted only after the whole loop ends
' without an exception. Both readers depend on WSREC.EdiAcceptDir and myCon but otherwise share
' nothing.
Imports cspModCommon.modCommon
Imports Newtonsoft.Json

Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

    Private Sub I010FileRead()
        Dim fName As String
        Dim objFile As System.IO.StreamReader
        Dim s As String
        Dim m As I010
        Dim Res As String

        ' The name is joined to the trimmed directory with no separator added, so EdiAcceptDir
        ' must already end with one.
        fName = Trim(WSREC.EdiAcceptDir) & "I010"

        ' Dir returns an empty string when the file is absent, which means there is nothing to
        ' import.
        If Dir(fName) = "" Then Exit Sub
        ' The reader is created before Try, so a failure to open it skips both Close and Kill.
        objFile = New System.IO.StreamReader(fName, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        Try

        Do Until objFile.EndOfStream
            s = objFile.ReadLine()

            ' Lines whose first three characters trim to "070" use the longer layout. Any other
            ' line is treated as the 010 layout, and its Version is overwritten with "010".
            m.Version = HLeft(s, 3)

            Select Case Trim(m.Version)
                Case "070"
                    m.Gubun = HMid(s, 4, 1)
                    m.ChungguNO = HMid(s, 5, 10)
                    m.JupsuGubun = HMid(s, 15, 1)
                    m.SeosikNO = HMid(s, 16, 4)
                    m.Yoyangkiho = HMid(s, 20, 7)
                    m.Jupymd = HMid(s, 27, 8)
                    ' Keeps characters 9 to 15 of the 15-wide field, so only its last 7 characters
                    ' are stored.
                    m.JupsuNO = Mid(HMid(s, 35, 15), 9, 7)
                    m.Tongjiymd = HMid(s, 50, 8)
                    m.Ym = HMid(s, 58, 6)
                    m.Chunggu = HMid(s, 64, 1)
                    m.Gensu = HMid(s, 65, 6)
                    m.Chung = HMid(s, 71, 10)
                    m.Sayu = HMid(s, 81, 4)
                    m.Chamgo = GetStr(HMid(s, 85, 1750))

                    ' Gensu and Chung are written into the SQL without quotes, so anything
                    ' non-numeric is replaced with 0 to keep the statement valid.
                    If IsNumeric(m.Gensu) Then m.Gensu = CLng(m.Gensu) Else m.Gensu = 0
                    If IsNumeric(m.Chung) Then m.Chung = CDbl(m.Chung) Else m.Chung = 0

                Case Else
                    m.Version = "010"
                    m.Gubun = HLeft(s, 1)
                    ' Prefixing "20" widens the 8-character field to the 10 characters the 070
                    ' layout carries. For example, field "24010001" gives "2024010001".
                    m.ChungguNO = "20" & HMid(s, 2, 8)
                    m.JupsuGubun = HMid(s, 10, 1)
                    m.SeosikNO = HMid(s, 11, 4)
                    m.Yoyangkiho = HMid(s, 15, 7)
                    ' The 6-character date becomes 8 characters, the same width as Tongjiymd in
                    ' the 070 layout.
                    m.Tongjiymd = "20" & HMid(s, 22, 6)
                    m.JupsuNO = HMid(s, 28, 8)
                    m.Gensu = HMid(s, 36, 6)
                    m.Chung = HMid(s, 42, 10)
                    m.Sayu = HMid(s, 52, 2)
                    m.Chamgo = GetStr(HMid(s, 54, 350))

                    ' The 010 layout has no Chunggu, Jupymd or Ym fields, so they are derived
                    ' here. From ChungguNO "2024010001", Ym becomes "202401".
                    m.Chunggu = "0"
                    m.Jupymd = m.Tongjiymd
                    m.Ym = Strings.Left(m.ChungguNO, 6)

                    If IsNumeric(m.Gensu) Then m.Gensu = CLng(m.Gensu) Else m.Gensu = 0
                    If IsNumeric(m.Chung) Then m.Chung = CDbl(m.Chung) Else m.Chung = 0
            End Select

            ' In the 010 layout ChungguNO always starts with "20", so this test only skips 070
            ' lines whose field is blank.
            If Trim(m.ChungguNO) <> "" Then
                ' In MySQL, REPLACE deletes any existing row that collides on a unique key before
                ' inserting, so re-importing a record overwrites it instead of duplicating it.
                Res = " REPLACE INTO i010 "
                Res = Res & " ( i010_gubun, i010_chungguno, i010_jupsugubun, i010_seosikno, i010_yoyangkiho, i010_tongjiymd, i010_jupsuno, i010_gensu, i010_chung, "
                Res = Res & " i010_sayu, i010_chamgo, i010_version, i010_chunggu, i010_jupymd, i010_ym ) "
                Res = Res & " VALUES ("
                Res = Res & " '" & SqlText(m.Gubun) & "', '" & SqlText(m.ChungguNO) & "', '" & SqlText(m.JupsuGubun) & "', '" & SqlText(m.SeosikNO) & "', '" & SqlText(m.Yoyangkiho) & "', '" & SqlText(m.Tongjiymd) & "', "
                Res = Res & " '" & SqlText(m.JupsuNO) & "', " & m.Gensu & ", " & m.Chung & ", '" & SqlText(m.Sayu) & "', '" & SqlText(m.Chamgo) & "', '" & SqlText(m.Version) & "', '" & SqlText(m.Chunggu) & "', "
                Res = Res & " '" & SqlText(m.Jupymd) & "', '" & SqlText(m.Ym) & "' ) "

                cspModCommon.modCommon.My_EXECUTE(cspModCommon.modCommon.myCon, Res)

            End If
        Loop
        Finally
        ' Closing in Finally releases the file even when a statement fails. The exception still
        ' propagates and skips the Kill below.
        objFile.Close()
        End Try
        ' The file is deleted after a full read, so the next call finds nothing unless a new file
        ' arrives.
        Kill(fName)
    End Sub

    Private Sub I020FileRead()
        Dim fName As String
        Dim objFile As System.IO.StreamReader
        Dim s As String
        Dim m As I020
        Dim Res, yyyyGbn, BankNO As String
        Dim BankCode, Chasu As String

        ' These four variables live outside the loop and are passed to ChasuRead for every line.
        ' Each line therefore starts with whatever the previous call left in them, and the first
        ' line starts with empty strings.
        BankNO = ""
        yyyyGbn = ""
        BankCode = "" : Chasu = ""

        fName = Trim(WSREC.EdiAcceptDir) & "I020"

        If Dir(fName) = "" Then Exit Sub
        objFile = New System.IO.StreamReader(fName, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        Try

        Do Until objFile.EndOfStream

            s = objFile.ReadLine()
            ' Every line is read with a single fixed layout; no version field selects between
            ' formats.
            m.JupsuNO = HLeft(s, 8)
            m.sChasu = HMid(s, 9, 1)
            m.SeosikNO = HMid(s, 10, 4)
            m.Yoyangkiho = HMid(s, 14, 7)
            m.Fuymd = HMid(s, 21, 6)
            m.Tongjiymd = HMid(s, 27, 6)
            m.JupsuGubun = HMid(s, 33, 1)
            m.BankNO = HMid(s, 34, 17)
            m.bankCode = HMid(s, 51, 11)
            m.IbGunsu = HMid(s, 62, 6)
            m.IbsGunsu = HMid(s, 68, 6)
            m.IbbGunsu = HMid(s, 74, 6)
            m.IbjGunsu = HMid(s, 80, 6)
            m.WeGunsu = HMid(s, 86, 6)
            m.WesGunsu = HMid(s, 92, 6)
            m.WebGunsu = HMid(s, 98, 6)
            m.WejGunsu = HMid(s, 104, 6)
            m.Gunsu = HMid(s, 110, 6)
            m.sGunsu = HMid(s, 116, 6)
            m.bGunsu = HMid(s, 122, 6)
            m.jGunsu = HMid(s, 128, 6)

            m.IbChung = HMid(s, 134, 10)
            m.IbsKumak = HMid(s, 144, 10)
            m.IbbKumak = HMid(s, 154, 10)
            m.IbjKumak = HMid(s, 164, 10)
            m.WeChung = HMid(s, 174, 10)
            m.WesKumak = HMid(s, 184, 10)
            m.WebKumak = HMid(s, 194, 10)
            m.WejKumak = HMid(s, 204, 10)
            m.Chung = HMid(s, 214, 10)
            m.sKumak = HMid(s, 224, 10)
            m.bKumak = HMid(s, 234, 10)
            m.jKumak = HMid(s, 244, 10)
            m.Tax = HMid(s, 254, 10)
            m.soTax = HMid(s, 264, 10)
            m.juminTax = HMid(s, 274, 10)
            m.WonTax = HMid(s, 284, 10)
            m.KwaKumak = HMid(s, 294, 10)
            m.WhanKumak = HMid(s, 304, 10)
            m.SunKumak = HMid(s, 314, 10)

            m.ChaKumak = HMid(s, 324, 10)
            m.ChaSogae = HMid(s, 334, 10)

            m.SilKumak = HMid(s, 344, 10)

            m.Chamgo = HMid(s, 354, 350)

            ' Fields that pass IsNumeric are written raw and unquoted. A padded value such as "
            ' 1200" goes in as is, since SQL ignores the spaces.
            If IsNumeric(m.IbGunsu) = False Then m.IbGunsu = 0
            If IsNumeric(m.IbsGunsu) = False Then m.IbsGunsu = 0
            If IsNumeric(m.IbbGunsu) = False Then m.IbbGunsu = 0
            If IsNumeric(m.IbjGunsu) = False Then m.IbjGunsu = 0
            If IsNumeric(m.WeGunsu) = False Then m.WeGunsu = 0
            If IsNumeric(m.WesGunsu) = False Then m.WesGunsu = 0
            If IsNumeric(m.WebGunsu) = False Then m.WebGunsu = 0
            If IsNumeric(m.WejGunsu) = False Then m.WejGunsu = 0
            If IsNumeric(m.Gunsu) = False Then m.Gunsu = 0
            If IsNumeric(m.sGunsu) = False Then m.sGunsu = 0
            If IsNumeric(m.bGunsu) = False Then m.bGunsu = 0
            If IsNumeric(m.jGunsu) = False Then m.jGunsu = 0

            If IsNumeric(m.IbChung) = False Then m.IbChung = 0
            If IsNumeric(m.IbsKumak) = False Then m.IbsKumak = 0
            If IsNumeric(m.IbbKumak) = False Then m.IbbKumak = 0
            If IsNumeric(m.IbjKumak) = False Then m.IbjKumak = 0
            If IsNumeric(m.WeChung) = False Then m.WeChung = 0
            If IsNumeric(m.WesKumak) = False Then m.WesKumak = 0
            If IsNumeric(m.WebKumak) = False Then m.WebKumak = 0
            If IsNumeric(m.WejKumak) = False Then m.WejKumak = 0
            If IsNumeric(m.Chung) = False Then m.Chung = 0
            If IsNumeric(m.sKumak) = False Then m.sKumak = 0
            If IsNumeric(m.bKumak) = False Then m.bKumak = 0
            If IsNumeric(m.jKumak) = False Then m.jKumak = 0
            If IsNumeric(m.Tax) = False Then m.Tax = 0
            If IsNumeric(m.soTax) = False Then m.soTax = 0
            If IsNumeric(m.juminTax) = False Then m.juminTax = 0
            If IsNumeric(m.WonTax) = False Then m.WonTax = 0
            If IsNumeric(m.KwaKumak) = False Then m.KwaKumak = 0
            If IsNumeric(m.WhanKumak) = False Then m.WhanKumak = 0
            If IsNumeric(m.SunKumak) = False Then m.SunKumak = 0

            If IsNumeric(m.ChaKumak) = False Then m.ChaKumak = 0
            If IsNumeric(m.ChaSogae) = False Then m.ChaSogae = 0

            If IsNumeric(m.SilKumak) = False Then m.SilKumak = 0

            ' Lines with a blank JupsuNO are skipped without calling ChasuRead.
            If Trim(m.JupsuNO) <> "" Then

                ' After this call, BankNO, yyyyGbn, BankCode and Chasu supply the last four values
                ' of the row.
                ChasuRead(m.JupsuNO, BankNO, yyyyGbn, BankCode, Chasu)

                ' No column list is given, so the values below must follow the table's column
                ' order exactly, and any reordering shifts data into the wrong columns.
                Res = " REPLACE INTO i020 VALUES ("
                Res = Res & " '" & SqlText(m.JupsuNO) & "', '" & SqlText(m.sChasu) & "', '" & SqlText(m.SeosikNO) & "', '" & SqlText(m.Yoyangkiho) & "', "
                ' As in I010, "20" is prefixed so the 6-character dates are stored as 8
                ' characters.
                Res = Res & " '20" & SqlText(m.Fuymd) & "', '20" & SqlText(m.Tongjiymd) & "', '" & SqlText(m.JupsuGubun) & "',  "
                Res = Res & " '" & SqlText(m.BankNO) & "', '" & SqlText(m.bankCode) & "', " & m.IbGunsu & ", " & m.IbsGunsu & ", "
                Res = Res & " " & m.IbbGunsu & ", " & m.IbjGunsu & ", " & m.WeGunsu & ", " & m.WesGunsu & ",  "
                Res = Res & " " & m.WebGunsu & ", " & m.WejGunsu & ", " & m.Gunsu & ", " & m.sGunsu & ", " & m.bGunsu & ", "
                Res = Res & " " & m.jGunsu & ", " & m.IbChung & ", " & m.IbsKumak & ", " & m.IbbKumak & ", " & m.IbjKumak & ", "
                Res = Res & " " & m.WeChung & ", " & m.WesKumak & ", " & m.WebKumak & ", " & m.WejKumak & ", "
                Res = Res & " " & m.Chung & ", " & m.sKumak & ", " & m.bKumak & ", " & m.jKumak & ", "
                Res = Res & " " & m.Tax & ", " & m.juminTax & ", " & m.soTax & ", " & m.WonTax & ", " & m.KwaKumak & ", "
                Res = Res & " " & m.WhanKumak & ", " & m.SunKumak & ", " & m.ChaKumak & ", " & m.ChaSogae & ", "
                ' Only Chamgo passes through GetStr, and here it is given the field's own length.
                ' The values from ChasuRead are escaped like the parsed text.
                Res = Res & " " & m.SilKumak & ", '" & SqlText(GetStr(m.Chamgo, Len(m.Chamgo))) & "', '" & SqlText(BankNO) & "', "
                Res = Res & " '" & SqlText(yyyyGbn) & "', '" & SqlText(BankCode) & "', '" & SqlText(Chasu) & "' ) "

                cspModCommon.modCommon.My_EXECUTE(cspModCommon.modCommon.myCon, Res)


            End If
        Loop
        Finally
        ' The reader is closed on success and on failure. Kill below runs only when the loop
        ' finished.
        objFile.Close()
        End Try
        Kill(fName)

    End Sub

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted MySQL literal with MySqlHelper.EscapeString,
    ''' turning Nothing into an empty string first. Numeric values bypass it and are concatenated
    ''' directly.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function
End Class
