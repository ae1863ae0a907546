' Loads fixed-width EDI result files from the accept directory into database tables. Each line is
' decoded with the Korean code page and cut into fields at fixed positions with HLeft and HMid.
' The three I030 and three I060 files become REPLACE INTO statements run one per line through
' My_EXECUTE on myCon, while the I020 lines go to the I0201Save, I0202Save and I0203Save handlers
' with a progress bar. Every file that is found is read to the end and then deleted with Kill, so
' a rerun finds only newly delivered files. The three I030 files are checked independently, the
' I060 files form a chain, and I020.2 and I020.3 are read only after I020.1.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports cspModCommon.modCommon

Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports cspModComSpread.ComSpread
Imports System.IO
Imports cspModCommon.Base64Util
Imports System.Text
Imports Newtonsoft.Json

Imports Newtonsoft.Json.Converters

Imports System.Data.SqlClient

Imports FarPoint.Excel

Imports DevExpress.XtraEditors
Imports FarPoint.PDF
Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

#Region "I030 결과 업로드"
    ''' <summary>
    ''' Handles I030.1, I030.2 and I030.3 in turn, each only if present, so any one can be missing
    ''' without affecting the others; lines whose receipt number is blank are ignored.
    ''' </summary>
    Private Sub I030FileRead()

        '접수할 화일이 존재시 화일을 연다
        Dim strFileName As String
        Dim nFileNum As Integer
        Dim udtI0301 As modEDIResult.I0301
        Dim udtI0302 As modEDIResult.I0302
        Dim udtI0303 As modEDIResult.I0303
        Dim FileData As String

        Dim I0301Sinno As String = ""
        Dim I0301Ilyun As String = ""
        Dim I0301Area As String = ""
        Dim I0301Cowork As String = ""

        Dim sql As String

        ' The path is plain concatenation, so EdiAcceptDir must already end with a path separator
        ' or the name will not resolve inside the directory.
        strFileName = Trim(WSREC.EdiAcceptDir) & "I030.1"
        ' Dir returns an empty string when no file matches, which skips the whole block including
        ' the delete.
        If Dir(strFileName) <> "" Then
            nFileNum = FreeFile()


            ' The Korean code page is needed so multi-byte text in the free-text fields is decoded
            ' rather than garbled.
            Using rf As New System.IO.StreamReader(strFileName, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            ' Peek returns -1 at end of stream, so the loop stops after the last line, and an
            ' empty file produces no rows.
            Do While rf.Peek() > -1
                FileData = rf.ReadLine
                With udtI0301
                    ' Fields are contiguous 1-based positions: receipt number 1-8, SimsaChasu 9,
                    ' SeosikNO 10-13, and so on up to Chamgo at 118 for 350 characters.
                    .JupsuNO = HLeft(FileData, 8, False)
                    .SimsaChasu = HMid(FileData, 9, 1, False)
                    .SeosikNO = HMid(FileData, 10, 4, False)
                    .Yoyangkiho = HMid(FileData, 14, 7, False)
                    .Gubun = HMid(FileData, 21, 1, False)
                    .Tongjiymd = HMid(FileData, 22, 6, False)
                    .Gensu = HMid(FileData, 28, 6, False)
                    .SimsaGensu = HMid(FileData, 34, 6, False)
                    .NotGensu = HMid(FileData, 40, 6, False)
                    .BoryuGensu = HMid(FileData, 46, 6, False)
                    .DisGensu = HMid(FileData, 52, 6, False)
                    .Chung = HMid(FileData, 58, 10, False)
                    .SimsaChung = HMid(FileData, 68, 10, False)
                    .NotChung = HMid(FileData, 78, 10, False)
                    .BoryuChung = HMid(FileData, 88, 10, False)
                    .DisChung = HMid(FileData, 98, 10, False)
                    .OkChung = HMid(FileData, 108, 10, False)
                    .Chamgo = HMid(FileData, 118, 350, False)

                    ' Counts are normalised through CLng so leading zeros are dropped, for example
                    ' "000012" becomes "12", and blank or non-numeric input becomes "0"; this
                    ' matters because these values are placed in the SQL without quotes.
                    If IsNumeric(.Gensu) Then .Gensu = CStr(CLng(.Gensu)) Else .Gensu = CStr(0)
                    If IsNumeric(.SimsaGensu) Then .SimsaGensu = CStr(CLng(.SimsaGensu)) Else .SimsaGensu = CStr(0)
                    If IsNumeric(.NotGensu) Then .NotGensu = CStr(CLng(.NotGensu)) Else .NotGensu = CStr(0)
                    If IsNumeric(.BoryuGensu) Then .BoryuGensu = CStr(CLng(.BoryuGensu)) Else .BoryuGensu = CStr(0)
                    If IsNumeric(.DisGensu) Then .DisGensu = CStr(CLng(.DisGensu)) Else .DisGensu = CStr(0)
                    ' Amounts go through CDbl instead, so "0000012345" becomes "12345" and a blank
                    ' field becomes "0".
                    If IsNumeric(.Chung) Then .Chung = CStr(CDbl(.Chung)) Else .Chung = CStr(0)
                    If IsNumeric(.SimsaChung) Then .SimsaChung = CStr(CDbl(.SimsaChung)) Else .SimsaChung = CStr(0)
                    If IsNumeric(.NotChung) Then .NotChung = CStr(CDbl(.NotChung)) Else .NotChung = CStr(0)
                    If IsNumeric(.BoryuChung) Then .BoryuChung = CStr(CDbl(.BoryuChung)) Else .BoryuChung = CStr(0)
                    If IsNumeric(.DisChung) Then .DisChung = CStr(CDbl(.DisChung)) Else .DisChung = CStr(0)
                    If IsNumeric(.OkChung) Then .OkChung = CStr(CDbl(.OkChung)) Else .OkChung = CStr(0)


                    ' The receipt number is the row's identity; a line with only spaces there,
                    ' such as a trailing padding line, writes nothing.
                    If Trim(.JupsuNO) <> "" Then
                        ' The four I0301 variables are passed with the receipt number; the values
                        ' they hold after this call fill the last four columns of the row.
                        Call ChasuRead(.JupsuNO, I0301Sinno, I0301Ilyun, I0301Area, I0301Cowork)

                        ' VALUES is positional, so the order of the 22 values built below must
                        ' match the column order of i0301; text goes through SqlStr inside quotes,
                        ' numbers are unquoted.
                        sql = " REPLACE INTO i0301 VALUES ("
                        sql = sql & " '" & SqlStr(.JupsuNO) & "', '" & SqlStr(.SimsaChasu) & "', '" & SqlStr(.SeosikNO) & "', "
                        ' The six-character notice date gets "20" prepended, giving an
                        ' eight-character value.
                        sql = sql & " '" & SqlStr(.Yoyangkiho) & "', '" & SqlStr(.Gubun) & "', '20" & SqlStr(.Tongjiymd) & "', "
                        sql = sql & " " & .Gensu & ", " & .SimsaGensu & ", " & .NotGensu & ", "
                        sql = sql & " " & .BoryuGensu & ", " & .DisGensu & ", " & .Chung & ", "
                        sql = sql & " " & .SimsaChung & ", " & .NotChung & ", " & .BoryuChung & ", "
                        sql = sql & " " & .DisChung & ", " & .OkChung & ", '" & SqlStr(cspModCommon.modCommon.GetStr(.Chamgo, Len(.Chamgo))) & "', "
                        sql = sql & " '" & SqlStr(I0301Sinno) & "', '" & SqlStr(I0301Ilyun) & "', '" & SqlStr(I0301Area) & "', '" & SqlStr(I0301Cowork) & "' ) "
                        ' One statement runs per input line, so a file of N usable lines issues N
                        ' separate executions.
                        My_EXECUTE(myCon, sql, "")
                    End If
                End With
            Loop
            End Using

            ' Deletion comes after End Using, when the reader has already released the file.
            Kill(strFileName)
        End If

        ' Checked regardless of whether I030.1 existed.
        strFileName = Trim(WSREC.EdiAcceptDir) & "I030.2"
        If Dir(strFileName) <> "" Then
            nFileNum = FreeFile()


            Using rf As New System.IO.StreamReader(strFileName, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            Do While rf.Peek() > -1
                FileData = rf.ReadLine
                With udtI0302
                    .JupsuNO = HLeft(FileData, 8, False)
                    .SimsaChasu = HMid(FileData, 9, 1, False)
                    ' Layout of I030.2: receipt number 1-8, SimsaChasu 9, mIlyun 10-14, Suname
                    ' 15-34, then three 10-character amounts from 35, 45 and 55.
                    .mIlyun = HMid(FileData, 10, 5, False)
                    .Suname = HMid(FileData, 15, 20, False)
                    .Chung = HMid(FileData, 35, 10, False)
                    .OkChung = HMid(FileData, 45, 10, False)
                    .DisChung = HMid(FileData, 55, 10, False)

                    ' Only the three amounts are normalised; mIlyun and Suname stay as text.
                    If IsNumeric(.Chung) Then .Chung = CStr(CDbl(.Chung)) Else .Chung = CStr(0)
                    If IsNumeric(.DisChung) Then .DisChung = CStr(CDbl(.DisChung)) Else .DisChung = CStr(0)
                    If IsNumeric(.OkChung) Then .OkChung = CStr(CDbl(.OkChung)) Else .OkChung = CStr(0)

                    If Trim(.JupsuNO) <> "" Then
                        sql = " REPLACE INTO i0302 VALUES ("
                        sql = sql & " '" & SqlStr(.JupsuNO) & "', '" & SqlStr(.SimsaChasu) & "', '" & SqlStr(.mIlyun) & "', "
                        sql = sql & " '" & SqlStr(.Suname) & "',  " & .Chung & ", '" & .OkChung & "', "
                        sql = sql & " '" & .DisChung & "' ) "
                        My_EXECUTE(myCon, sql, "")
                    End If
                End With
            Loop
            End Using

            Kill(strFileName)
        End If

        ' Layout of I030.3: after the 350-character Chamgo from 20, DisKumak starts at 370 and
        ' DisIlto at 380, so a full line spans 386 characters.
        strFileName = Trim(WSREC.EdiAcceptDir) & "I030.3"
        If Dir(strFileName) <> "" Then
            Using rf As New System.IO.StreamReader(strFileName, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            While rf.Peek() > -1
                FileData = rf.ReadLine
                With udtI0303
                    .JupsuNO = HLeft(FileData, 8, False)
                    .SimsaChasu = HMid(FileData, 9, 1, False)
                    .mIlyun = HMid(FileData, 10, 5, False)
                    .LineNO = HMid(FileData, 15, 3, False)
                    .Sayu = HMid(FileData, 18, 2, False)
                    .Chamgo = HMid(FileData, 20, 350, False)
                    .DisKumak = HMid(FileData, 370, 10, False)
                    .DisIlto = HMid(FileData, 380, 7, False)

                    ' DisIlto is treated as a decimal number and LineNO as a whole number, e.g.
                    ' "007" becomes "7".
                    If IsNumeric(.DisKumak) Then .DisKumak = CStr(CDbl(.DisKumak)) Else .DisKumak = CStr(0)
                    If IsNumeric(.DisIlto) Then .DisIlto = CStr(CDbl(.DisIlto)) Else .DisIlto = CStr(0)
                    If IsNumeric(.LineNO) Then .LineNO = CStr(CLng(.LineNO)) Else .LineNO = CStr(0)

                    If Trim(.JupsuNO) <> "" Then
                        sql = " REPLACE INTO i0303 VALUES ("
                        sql = sql & " '" & SqlStr(.JupsuNO) & "', '" & SqlStr(.SimsaChasu) & "', '" & SqlStr(.mIlyun) & "', "
                        sql = sql & " " & .LineNO & ", '" & SqlStr(.Sayu) & "', '" & SqlStr(cspModCommon.modCommon.GetStr(.Chamgo, Len(.Chamgo))) & "', "
                        sql = sql & " " & .DisKumak & ", " & .DisIlto & ") "
                        My_EXECUTE(myCon, sql, "")
                    End If
                End With
            End While
            End Using

            Kill(strFileName)
        End If

    End Sub
#End Region


#Region "I060 결과보고"
    ''' <summary>
    ''' The I060 files form a chain: I060.2 is looked for only when I060.1 existed, and I060.3 only
    ''' when I060.2 existed, so a missing earlier file leaves later ones untouched in the directory.
    ''' </summary>
    Private Sub I060FileRead()
        Dim strFileName As String
        Dim nFileNum As Integer
        Dim temp As modEDIResult.I0601
        Dim temp2 As modEDIResult.I0602
        Dim temp3 As modEDIResult.I0603
        Dim FileData As String
        Dim sql As String

        strFileName = Trim(WSREC.EdiAcceptDir) & "I060.1"
        If Dir(strFileName) <> "" Then
            '화일 OPEN


            Using rf As New System.IO.StreamReader(strFileName, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            Do While rf.Peek() > -1
                FileData = rf.ReadLine
                With temp
                    ' TongNo in the first 10 characters is the key test for each line in all three
                    ' I060 files.
                    .TongNo = HLeft(FileData, 10, False)
                    .SeosikNO = HMid(FileData, 11, 4, False)
                    .Yoyangkiho = HMid(FileData, 15, 8, False)
                    .Damdang = HMid(FileData, 23, 20, False)
                    .Chamjo = HMid(FileData, 43, 350, False)
                    If Trim(.TongNo) <> "" Then
                        ' Every I0601 column is written as quoted text; no numeric conversion is
                        ' done for this file.
                        sql = " REPLACE INTO i0601 VALUES ("
                        sql = sql & " '" & SqlStr(.TongNo) & "', '" & SqlStr(.SeosikNO) & "', '" & SqlStr(.Yoyangkiho) & "', "
                        sql = sql & " '" & SqlStr(.Damdang) & "', '" & SqlStr(cspModCommon.modCommon.GetStr(.Chamjo, Len(.Chamjo))) & "' ) "
                        My_EXECUTE(myCon, sql, "")
                    End If
                End With
            Loop
            End Using

            Kill(strFileName)

            ' This check sits inside the I060.1 block, which is what makes the chain.
            strFileName = Trim(WSREC.EdiAcceptDir) & "I060.2"

            If Dir(strFileName) <> "" Then

                Using rf2 As New System.IO.StreamReader(strFileName, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
                While rf2.Peek() > -1
                    FileData = rf2.ReadLine
                    With temp2
                        .TongNo = HLeft(FileData, 10, False)
                        .Sinno = HMid(FileData, 11, 10, False)
                        .sinGubun = HMid(FileData, 21, 1, False)
                        .LineNO = HMid(FileData, 22, 3, False)
                        .JojaeGubun = HMid(FileData, 25, 1, False)
                        .InfoGubun = HMid(FileData, 26, 1, False)
                        .SinPcode = HMid(FileData, 27, 8, False)
                        ' Layout of I060.2: Pmyung 140 characters from 35, InfoNeyong 350 from
                        ' 175, Dataneyong 350 from 525 and GubiSu 7 from 875, so a full line spans
                        ' 881 characters.
                        .Pmyung = HMid(FileData, 35, 140, False)
                        .InfoNeyong = HMid(FileData, 175, 350, False)
                        .Dataneyong = HMid(FileData, 525, 350, False)
                        .GubiSu = HMid(FileData, 875, 7, False)

                        If Trim(.TongNo) <> "" Then
                            sql = " REPLACE INTO i0602 VALUES ("
                            sql = sql & " '" & SqlStr(.TongNo) & "', '" & SqlStr(.Sinno) & "', '" & SqlStr(.sinGubun) & "', "
                            ' LineNO and GubiSu are kept as quoted text here, unlike the I030.3
                            ' line number, which is converted to a number.
                            sql = sql & " '" & SqlStr(.LineNO) & "', '" & SqlStr(.JojaeGubun) & "', '" & SqlStr(.InfoGubun) & "', "
                            sql = sql & " '" & SqlStr(.SinPcode) & "', '" & SqlStr(.Pmyung) & "', '" & SqlStr(cspModCommon.modCommon.GetStr(.InfoNeyong, Len(.InfoNeyong))) & "', "
                            sql = sql & " '" & SqlStr(cspModCommon.modCommon.GetStr(.Dataneyong, Len(.Dataneyong))) & "', '" & SqlStr(.GubiSu) & "' ) "
                            My_EXECUTE(myCon, sql, "")
                        End If
                    End With
                End While
                End Using

                Kill(strFileName)

                ' Reached only after I060.2 was found and processed.
                strFileName = Trim(WSREC.EdiAcceptDir) & "I060.3"

                If Dir(strFileName) <> "" Then

                    Using rf3 As New System.IO.StreamReader(strFileName, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
                    While rf3.Peek() > -1
                        FileData = rf3.ReadLine
                        With temp3
                            .TongNo = HLeft(FileData, 10, False)
                            .Sinno = HMid(FileData, 11, 10, False)
                            .sinGubun = HMid(FileData, 21, 1, False)
                            .LineNO = HMid(FileData, 22, 3, False)
                            ' DataGubun is the last field, three characters from 25, so lines here
                            ' need only 27 characters.
                            .DataGubun = HMid(FileData, 25, 3, False)
                            If Trim(.TongNo) <> "" Then
                                sql = " REPLACE INTO i0603 VALUES ("
                                sql = sql & " '" & SqlStr(.TongNo) & "', '" & SqlStr(.Sinno) & "', '" & SqlStr(.sinGubun) & "', "
                                sql = sql & " '" & SqlStr(.LineNO) & "', '" & SqlStr(.DataGubun) & "' ) "

                                My_EXECUTE(myCon, sql, "")
                            End If
                        End With
                    End While
                    End Using
                    Kill(strFileName)
                End If
            End If
        End If

    End Sub
#End Region

#Region "I020 접수결과 읽기"
    ''' <summary>
    ''' Reads I020.1 and, only if it existed, I020.2 and I020.3, each independently of the other;
    ''' each raw line is handed unchanged to its save routine while Bar shows the share of lines
    ''' done.
    ''' </summary>
    Private Sub I0201FileRead()
        Dim strFileName As String
        Dim nFileNum As Integer
        Dim nFileNumTot As Integer
        Dim FileDataCount As Integer
        Dim FileData As String

        '확인 차수 접수내역 수신.
        strFileName = Trim(WSREC.EdiAcceptDir) & "I020.1"
        If Dir(strFileName) <> "" Then

            nFileNum = FreeFile()
            ' The bar is reset before each file so its percentage describes only that file.
            Bar.Value = 0
            Bar.Text = ""

            Using rf As New System.IO.StreamReader(strFileName, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            ' The file is read a second time just to count lines for the percentage; the loop body
            ' runs only when there is at least one line, so the division below never sees zero.
            nFileNumTot = System.IO.File.ReadAllLines(strFileName).Length  '파일 총줄수
            FileDataCount = 0
            Do While rf.Peek() > -1
                ' DoEvents lets the bar repaint and the form respond during long imports, which
                ' also means other UI events can run between lines.
                Application.DoEvents()
                FileData = rf.ReadLine
                FileDataCount = FileDataCount + 1
                Call I0201Save(FileData)
                Bar.Value = CInt((FileDataCount / nFileNumTot) * 100)
                Bar.Text = Bar.Value & "%"
            Loop
            End Using
            ' Deleted only after the reader is closed by End Using.
            Kill(strFileName)

            '검체코드
            strFileName = Trim(WSREC.EdiAcceptDir) & "I020.2"
            If Dir(strFileName) <> "" Then

                nFileNum = FreeFile()
                Bar.Value = 0
                Bar.Text = ""
                nFileNumTot = 0
                FileDataCount = 0

                ' A new reader is opened for the next file only after the previous one has been
                ' closed and deleted.
                Using rf As New System.IO.StreamReader(strFileName, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
                ' Same counting pass as for I020.1, needed because nFileNumTot was reset to 0 just
                ' above.
                nFileNumTot = System.IO.File.ReadAllLines(strFileName).Length  '파일 총줄수
                FileDataCount = 0
                Do While rf.Peek() > -1
                    Application.DoEvents()
                    FileData = rf.ReadLine
                    FileDataCount = FileDataCount + 1
                    Call I0202Save(FileData)
                    ' The Double result is assigned without CInt, relying on Option Strict Off for
                    ' the implicit conversion.
                    Bar.Value = (FileDataCount / nFileNumTot) * 100
                    Bar.Text = CType(Bar.Value, String) & "%"

                Loop
                End Using
                Kill(strFileName)

            End If

            '검사방법
            strFileName = Trim(WSREC.EdiAcceptDir) & "I020.3"
            ' Checked whether or not I020.2 was present, but still only inside the I020.1 block.
            If Dir(strFileName) <> "" Then

                nFileNum = FreeFile()
                Bar.Value = 0
                Bar.Text = ""
                nFileNumTot = 0
                FileDataCount = 0

                Using rf As New System.IO.StreamReader(strFileName, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
                nFileNumTot = System.IO.File.ReadAllLines(strFileName).Length  '파일 총줄수
                FileDataCount = 0
                Do While rf.Peek() > -1
                    Application.DoEvents()
                    FileData = rf.ReadLine
                    FileDataCount = FileDataCount + 1
                    Call I0203Save(FileData)
                    Bar.Value = (FileDataCount / nFileNumTot) * 100
                    Bar.Text = CType(Bar.Value, String) & "%"

                Loop
                End Using
                ' The specimen-method file is removed once all its lines have been passed to
                ' I0203Save.
                Kill(strFileName)

            End If

        End If

    End Sub
#End Region


End Class
