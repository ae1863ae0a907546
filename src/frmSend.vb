' Builds fixed-width claim text files in a send folder from MySQL tables and then, if the user
' agrees, hands them to an external converter. The Make button empties the send folder, writes
' medlog.enc from the form's text boxes, composes a request number from the date and number boxes,
' and picks one of the Create functions by the first four letters of LblTbName. Each builder
' queries a header table and one or two detail tables by that number, passes every field through
' HLeft with a set width, and writes one line per row in the ks_c_5601-1987 encoding. A builder
' returns True when its files are produced, and only then does the form offer to run the converter
' chosen in ediConveting. Several builders move the Bar control as they write detail lines.
Imports MySql.Data.MySqlClient
Imports cspModCommon.modCommon

Public Class frmSend
    ''' <summary>
    ''' Folder the builders write into; btnMake_Click sets it before any builder runs, and file
    ''' names are appended straight onto it, so it must end with a backslash.
    ''' </summary>
    Public EDISendDIR As String
    ''' <summary>
    ''' btnMake_Click upper-cases its first four characters to choose the builder; a prefix outside
    ''' that Select Case leaves the result False and shows the failure message.
    ''' </summary>
    Public LblTbName As String    ' Upper(4)테이블명
    ''' <summary>
    ''' Trimmed and used only by M050Create, as an extra filter on the saup column of m0501, m0502
    ''' and m0503.
    ''' </summary>
    Public LblSaup As String
    ''' <summary>
    ''' Header record for H060 and C060 output; the trailing numbers are the widths later passed to
    ''' HLeft, and the line is these fields laid end to end in declaration order.
    ''' </summary>
    Private Structure H0601Record
        Dim sinNum As String '12
        Dim sNum As String '4
        Dim Yoyangnum As String '8
        Dim DamdangName As String '20
        Dim ChongGunsu As String '4
        Dim Chamgo As String '1750
    End Structure
    ''' <summary>
    ''' One detail line per h0602 row; pumCode is written 8 wide for H060 but 9 wide for C060, so
    ''' the declared 8 holds only for H060.
    ''' </summary>
    Private Structure H0602Record
        Dim sinNum As String '12
        Dim sinGubun As String '1
        Dim julNum As String '3
        Dim pumCode As String '8
        Dim Myung As String '140
        Dim Size As String '140
        Dim Danwi As String '70
        Dim saupNum As String '17 약국 혹은 약제제 재판매시
        Dim Sangho As String '35
        Dim sunGubun As String '1 0-수입 1-국산
        Dim Ibymd As String '8 입고일자
        Dim Ibsu As String '7
        Dim IbDanga As String '10
        Dim gDanga As String '10
    End Structure
    ''' <summary>
    ''' One line per h0603 row for the .3 file; Jumin goes through DecryptValue before it is cut to
    ''' 13.
    ''' </summary>
    Private Structure H0603Record
        Dim sinNum As String '12
        Dim sinGubun As String '1
        Dim julNum As String '3
        Dim Chart As String '10
        Dim Jumin As String '13
        Dim Suname As String '20
        Dim Useymd As String '8
    End Structure
    ''' <summary>
    ''' H061 header; the same as H0601Record except that HwasangSu follows ChongGunsu, which moves
    ''' Chamgo four positions to the right.
    ''' </summary>
    Private Structure H0611Record
        Dim sinNum As String '12
        Dim sNum As String '4
        Dim Yoyangnum As String '8
        Dim DamdangName As String '20
        Dim ChongGunsu As String '4
        Dim HwasangSu As String '4
        Dim Chamgo As String '1750
    End Structure
    ''' <summary>
    ''' H061.2 line; rows are read sorted by tNum, tGubun, sSinNum and julNum, so the lines for one
    ''' tNum group stay together.
    ''' </summary>
    Private Structure H0612Record
        Dim sinNum As String '12
        Dim tNum As String '12
        Dim tGubun As String '1
        Dim sSinNum As String '12
        Dim julNum As String '3
        Dim pumCode As String '9
        Dim pumName As String '140
        Dim HwaSu As String '4
        Dim boNeyuk As String '35
    End Structure
    ''' <summary>
    ''' H061.3 line sharing the five leading key fields of H0612Record, followed by a 3-wide code
    ''' and a 70-wide text.
    ''' </summary>
    Private Structure H0613Record
        Dim sinNum As String '12
        Dim tNum As String '12
        Dim tGubun As String '1
        Dim sSinNum As String '12
        Dim julNum As String '3
        Dim boGubun As String '3
        Dim boMyung As String '70
    End Structure
    ''' <summary>
    ''' Used for H070.1 with the same field order and widths as H0601Record.
    ''' </summary>
    Private Structure H0701Record
        Dim sinNum As String '12
        Dim sNum As String '4
        Dim Yoyangnum As String '8
        Dim DamdangName As String '20
        Dim ChongGunsu As String '4
        Dim Chamgo As String '1750
    End Structure
    ''' <summary>
    ''' H070.2 line; pumMyung, Hyokwa and Yongbup are the wide text fields, and of these only
    ''' pumMyung goes through GetStr before padding.
    ''' </summary>
    Private Structure H0702Record
        Dim sinNum As String '12
        Dim julNum As String '3
        Dim jojeGubun As String '1
        Dim toYuhyung As String '1
        Dim juHyo As String '50
        Dim pumCode As String '8
        Dim pumMyung As String '140
        Dim gijaeYmd As String '8
        Dim chungDanga As String '10
        Dim Size As String '140
        Dim Danwi As String '70
        Dim Chymd As String '8
        Dim Hyokwa As String '350
        Dim Yongbup As String '350
    End Structure
    ''' <summary>
    ''' H070.3 line; the amount fields dangDanga, bunRyang and bunDanga hold digit strings with the
    ''' decimal point removed, which gives two implied decimals.
    ''' </summary>
    Private Structure H0703Record
        Dim sinNum As String '12
        Dim julNum As String '3
        Dim Code As String '3
        Dim saupNum As String '17
        Dim Sangho As String '35
        Dim codeGubun As String '3
        Dim yCode As String '9
        Dim Myung As String '140
        Dim Size As String '140
        Dim Danwi As String '70
        Dim Ibymd As String '8
        Dim dangDanga As String '10
        Dim bunRyang As String '9
        Dim bunDanwi As String '3
        Dim bunDanga As String '9
    End Structure
    ''' <summary>
    ''' Working fields for H080; they carry no width notes because H080Create appends each field to
    ''' the line as soon as it is read and applies the width at that point.
    ''' </summary>
    Private Structure H0801Data
        Dim sinNum As String
        Dim sNum As String
        Dim Yoyangkiho As String
        Dim JakName As String
        Dim HwakName As String
        Dim Ym As String
        Dim ChongGunsu As String
        Dim Chamgo As String
    End Structure
    ''' <summary>
    ''' CjulNum holds the database line number used to look up h0803 sub-rows, while the number
    ''' written to H080.2 is the running BunRecord count.
    ''' </summary>
    Private Structure H0802Data
        Dim sinNum As String
        Dim CjulNum As String
        Dim GmMyung As String
        Dim yCode As String
        Dim Myung As String
        Dim Size As String
        Dim Danwi As String
        Dim Bigo As String
        Dim AvgKumak As String
        Dim sunGubun As String
    End Structure
    ''' <summary>
    ''' julNum is the running sub-row count across the whole request and CjulNum is the number its
    ''' parent detail was written with, both five digits.
    ''' </summary>
    Private Structure H0803Data
        Dim sinNum As String
        Dim julNum As String
        Dim Saupkiho As String
        Dim SaupMyung As String
        Dim Ymd As String
        Dim Ibsu As String
        Dim IbDanga As String
        Dim ChongKumak As String
        Dim Bigo As String
        Dim CjulNum As String
    End Structure

    ''' <summary>
    ''' M050 header fields; sinNum is the request number without its first two characters, written
    ''' 10 wide.
    ''' </summary>
    Private Structure M0501Data
        Dim sinNum As String
        Dim sNum As String
        Dim Yoyangkiho As String
        Dim Damdang As String
        Dim Gunsu As String
        Dim Chamgo As String
    End Structure

    ''' <summary>
    ''' M050.2 line, written with the widths of H0602Record except that sinNum is 10 wide and the
    ''' numeric fields are zero-filled through Format.
    ''' </summary>
    Private Structure M0502Data
        Dim sinNum As String
        Dim sinGubun As String
        Dim julNum As String
        Dim Code As String
        Dim Myung As String
        Dim Size As String
        Dim Danwi As String
        Dim saupNum As String
        Dim Sangho As String
        Dim sunGubun As String
        Dim Ibymd As String
        Dim Ibsu As String
        Dim IbDanga As String
        Dim gDanga As String
    End Structure

    ''' <summary>
    ''' M050.3 line; sinNum is cut the same way as in M0501Data.
    ''' </summary>
    Private Structure M0503Data
        Dim sinNum As String
        Dim sinGubun As String
        Dim julNum As String
        Dim Jumin As String
        Dim Suname As String
        Dim Useymd As String
    End Structure

    ''' <summary>
    ''' C100 header; Version is set to the literal 010 in C100Create and comes before the request
    ''' number.
    ''' </summary>
    Private Structure C1001Record
        Dim Version As String '3
        Dim sinNum As String '12
        Dim sNum As String '4
        Dim Yoyangnum As String '8
        Dim DamdangName As String '20
        Dim ChongGunsu As String '4
    End Structure
    ''' <summary>
    ''' C100.2 line; the C100 output has no third file.
    ''' </summary>
    Private Structure C1002Record
        Dim sinNum As String '12
        Dim julNum As String '3
        Dim codeGubun As String '1
        Dim jinryoGubun As String '1
        Dim ysCode As String '8
        Dim yCode As String '8
        Dim Bunryu As String '140
        Dim Danga As String '10
        Dim Ymd As String '8
        Dim attachFile As String '1
        Dim Chamgo As String '1750
    End Structure
    ''' <summary>
    ''' Deletes every plain file directly inside inDIR and leaves subfolders, such as a backup
    ''' folder, in place. inDIR must end with a path separator because each entry name is appended
    ''' straight to it.
    ''' </summary>
    Public Sub SamFileDelete(inDIR As String)
        Dim xfileName, Fn As String

        xfileName = inDIR
        ' Dir with the Directory attribute lists folders as well as files, so each name is tested
        ' below before Kill; the later Dir() calls with no argument continue this same listing.
        Fn = Dir(xfileName, FileAttribute.Directory)
        Do While Fn <> "" ' Start the loop.
            ' Keeps the form responsive while a large folder is being listed.
            Application.DoEvents()
            ' Skips the current and parent directory entries that the listing includes.
            If Trim(Fn) <> "." And Trim(Fn) <> ".." Then
                If (IO.File.GetAttributes(xfileName & Fn) And IO.FileAttributes.Directory) <> IO.FileAttributes.Directory Then
                    Kill(xfileName & Fn)
                End If
            End If
            Fn = Dir()
        Loop
    End Sub

    ''' <summary>
    ''' Writes medlog.enc with three lines: the TxtGm value, the txtBu value and the document title,
    ''' in that order and in the same encoding as the data files.
    ''' </summary>
    Private Sub MedLogCreate()
        Dim FName As String = EDISendDIR & "medlog.enc"

        ' False overwrites any earlier medlog.enc instead of appending to it.
        Dim medLogWriter = New System.IO.StreamWriter(FName, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        Dim wYKiho As String
        Dim wBuYKiho As String
        Dim wKihoMyung As String

        wYKiho = Trim(TxtGm.Text)
        wBuYKiho = Trim(txtBu.Text)
        wKihoMyung = Trim(txtTitle.Text)

        medLogWriter.WriteLine(wYKiho)
        medLogWriter.WriteLine(wBuYKiho)
        ' The title goes through HLeft with the width HLen gives for it, not with a fixed width.
        medLogWriter.WriteLine(HLeft(wKihoMyung, HLen(wKihoMyung), False))

        medLogWriter.Close()
    End Sub
    ''' <summary>
    ''' Writes three files for the H060 or C060 layout: a one-line header from h0601, one line per
    ''' h0602 detail and one line per h0603 row. Seosik picks the file prefix and the pumCode width
    ''' and also filters the header on h0601_snum. Returns False when the header or detail table has
    ''' no rows, and True once the .2 file is done, whether or not h0603 has rows.
    ''' </summary>
    Private Function H060Create(Seosik As String, sinNum As String) As Boolean
        Dim Data As DataTable

        Dim wH0601_1 As String = ""
        Dim wH0601_2 As String = ""
        Dim wH0601_3 As String = ""
        Dim mSeosik As String

        Dim readH0601 As H0601Record
        Dim readH0602 As H0602Record
        Dim readH0603 As H0603Record

        Dim wTxt As String
        Dim JDataCount As Long
        Dim Jeon As Long
        Dim RecCount As Long
        Dim Easy As System.IO.StreamWriter

        mSeosik = Trim(Seosik)
        ' Only H060 and C060 are handled here; btnMake_Click passes no other value, so the three
        ' file names are always set.
        Select Case mSeosik
            Case "H060"
                wH0601_1 = EDISendDIR + "H060.1"
                wH0601_2 = EDISendDIR + "H060.2"
                wH0601_3 = EDISendDIR + "H060.3"
            Case "C060"
                wH0601_1 = EDISendDIR + "C060.1"
                wH0601_2 = EDISendDIR + "C060.2"
                wH0601_3 = EDISendDIR + "C060.3"
        End Select

        Bar.Value = 0
        wTxt = " SELECT * FROM h0601 "
        ' Each value is escaped with MySqlHelper.EscapeString before being placed inside the
        ' quoted SQL literal.
        wTxt = wTxt & vbCrLf & " WHERE h0601_sinnum = '" & MySqlHelper.EscapeString(sinNum) & "' "
        wTxt = wTxt & vbCrLf & " AND h0601_snum = '" & MySqlHelper.EscapeString(Seosik) & "' "
        Data = My_SELECT(myCon, wTxt, "")
        ' With no header row nothing is written and the caller reports failure.
        If Data.Rows.Count = 0 Then
            Data = Nothing
            Return False
        End If
        Easy = New System.IO.StreamWriter(wH0601_1, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        readH0601.sinNum = Trim(Data.Rows(0)("h0601_sinnum") & "")
        readH0601.sNum = Seosik
        readH0601.Yoyangnum = Trim(Data.Rows(0)("h0601_yoyangnum") & "")
        readH0601.DamdangName = Trim(Data.Rows(0)("h0601_damdangname") & "")
        readH0601.ChongGunsu = Trim(Data.Rows(0)("h0601_chonggunsu") & "")
        ' Only the first header row is used, even if the query returns more.
        readH0601.Chamgo = GetStr(Trim(Data.Rows(0)("h0601_chamgo") & ""), 0)

        ' The widths passed here add up to 1798 (12+4+8+20+4+1750), in the order of H0601Record.
        Easy.WriteLine(HLeft(readH0601.sinNum, 12, False) & HLeft(readH0601.sNum, 4, False) & HLeft(readH0601.Yoyangnum, 8, False) & HLeft(readH0601.DamdangName, 20, False) & HLeft(readH0601.ChongGunsu, 4, False) & HLeft(readH0601.Chamgo, 1750, False))
        Data = Nothing
        Easy.Close()

        wTxt = " SELECT * FROM h0602 "
        wTxt = wTxt & vbCrLf & " WHERE h0602_sinnum = '" & MySqlHelper.EscapeString(sinNum) & "' "
        wTxt = wTxt & vbCrLf & " ORDER BY h0602_julnum ASC "
        Data = My_SELECT(myCon, wTxt, "")
        ' When h0602 is empty the .1 file already written stays in the send folder and the
        ' function returns False.
        If Data.Rows.Count = 0 Then
            Data = Nothing
            Easy.Close()
            Return False
        End If
        Easy = New System.IO.StreamWriter(wH0601_2, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        ' The total row count is the divisor for the progress percentage below.
        JDataCount = Data.Rows.Count
        For Each dRow As DataRow In Data.Rows
            ' DoEvents on each row lets the form and the bar repaint during a long export.
            Application.DoEvents()
            Jeon += 1
            readH0602.sinNum = Trim(dRow("h0602_sinnum") & "")
            readH0602.sinGubun = Trim(dRow("h0602_singubun") & "")
            readH0602.julNum = Trim(dRow("h0602_julnum") & "")
            readH0602.pumCode = Trim(dRow("h0602_pumcode") & "")
            readH0602.Myung = GetStr(Trim(dRow("h0602_myung") & ""), 0)
            readH0602.Size = Trim(dRow("h0602_size") & "")
            readH0602.Danwi = Trim(dRow("h0602_danwi") & "")
            readH0602.saupNum = Trim(dRow("h0602_saupnum") & "")
            readH0602.Sangho = GetStr(Trim(dRow("h0602_sangho") & ""), 0)
            readH0602.sunGubun = Trim(dRow("h0602_sungubun") & "")
            readH0602.Ibymd = Trim(dRow("h0602_ibymd") & "")
            readH0602.Ibsu = Trim(dRow("h0602_ibsu") & "")
            readH0602.IbDanga = Trim(dRow("h0602_ibdanga") & "")
            readH0602.gDanga = Trim(dRow("h0602_gdanga") & "")

            wTxt = ""
            wTxt = HLeft(readH0602.sinNum, 12, False) & HLeft(readH0602.sinGubun, 1, False) & HLeft(readH0602.julNum, 3, False)
            ' The only layout difference between H060 and C060 lines: pumCode is 8 wide for H060
            ' and 9 for C060, so every later field sits one position further right in C060.
            Select Case Trim(Seosik)
                Case "H060"
                    wTxt = wTxt + HLeft(readH0602.pumCode, 8, False)
                Case "C060"
                    wTxt = wTxt + HLeft(readH0602.pumCode, 9, False)
            End Select

            wTxt = wTxt + HLeft(readH0602.Myung, 140, False) + HLeft(readH0602.Size, 140, False) + HLeft(readH0602.Danwi, 70, False) + HLeft(readH0602.saupNum, 17, False) + HLeft(readH0602.Sangho, 35, False) + HLeft(readH0602.sunGubun, 1, False) + HLeft(readH0602.Ibymd, 8, False) + HLeft(readH0602.Ibsu, 7, False) + HLeft(readH0602.IbDanga, 10, False) + HLeft(readH0602.gDanga, 10, False)
            Easy.WriteLine(wTxt)

            ' Jeon / JDataCount is a Double and is rounded when stored in the Long; with 3 rows
            ' the bar shows 33, then 67, then 100.
            RecCount = (Jeon / JDataCount) * 100
            Bar.Value = RecCount
            Bar.Text = RecCount & "%"
        Next

        Data = Nothing
        Easy.Close()
        ' Success is settled here, before h0603 is read, so the .3 part is optional.
        H060Create = True

        ' The .3 writer is opened before the query, so an empty .3 file exists even when h0603 has
        ' no rows.
        Easy = New System.IO.StreamWriter(wH0601_3, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        wTxt = " SELECT *, " & Decryptsql("h0603_jumin", "h0603jumin") & " FROM h0603 "
        wTxt = wTxt & vbCrLf & " WHERE h0603_sinnum = '" & MySqlHelper.EscapeString(sinNum) & "' "
        wTxt = wTxt & vbCrLf & " ORDER BY h0603_julnum ASC "
        Data = My_SELECT(myCon, wTxt, "")
        If Data.Rows.Count = 0 Then
            Data = Nothing
            Easy.Close()
            Return True
        End If
        For Each dRow As DataRow In Data.Rows
            readH0603.sinNum = Trim(dRow("h0603_sinnum") & "")
            readH0603.sinGubun = Trim(dRow("h0603_singubun") & "")
            readH0603.julNum = Trim(dRow("h0603_julnum") & "")
            ' Jumin is passed with the row's h0603_enctype value through DecryptValue before HLeft
            ' cuts it to 13.
            readH0603.Jumin = DecryptValue(Trim(dRow("h0603_jumin") & ""), Trim(dRow("h0603_enctype") & ""))
            readH0603.Suname = Trim(dRow("h0603_suname") & "")
            readH0603.Useymd = Trim(dRow("h0603_useymd") & "")
            wTxt = ""
            ' Widths 12+1+3+13+20+8 give 57 positions per line, as in H0603Record.
            wTxt = HLeft(readH0603.sinNum, 12, False) & HLeft(readH0603.sinGubun, 1, False) & HLeft(readH0603.julNum, 3, False) & HLeft(readH0603.Jumin, 13, False) & HLeft(readH0603.Suname, 20, False) & HLeft(readH0603.Useymd, 8, False)
            Easy.WriteLine(wTxt)
        Next
        Data = Nothing
        Easy.Close()
    End Function

    ''' <summary>
    ''' Writes H061.1, .2 and .3 from h0611, h0612 and h0613 for one request number. Unlike
    ''' H060Create, each of the three tables must have rows or the function returns False, and files
    ''' already written in the send folder are left there.
    ''' </summary>
    Private Function H061Create(sinNum As String) As Boolean
        Dim Data As DataTable
        Dim wTxt As String
        Dim wH0611_1 As String = EDISendDIR + "H061.1"
        Dim wH0611_2 As String = EDISendDIR + "H061.2"
        Dim wH0611_3 As String = EDISendDIR + "H061.3"

        Dim readH0611 As H0611Record
        Dim readH0612 As H0612Record
        Dim readH0613 As H0613Record

        Bar.Value = 0
        wTxt = " SELECT * FROM h0611 "
        wTxt = wTxt & vbCrLf & " WHERE h0611_sinnum = '" & MySqlHelper.EscapeString(sinNum) & "' "
        Data = My_SELECT(myCon, wTxt, "")
        If Data.Rows.Count = 0 Then
            Data = Nothing
            Return False
        End If
        Dim Easy As System.IO.StreamWriter
        Easy = New System.IO.StreamWriter(wH0611_1, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        readH0611.sinNum = Trim(Data.Rows(0)("h0611_sinnum") & "")
        readH0611.sNum = Trim(Data.Rows(0)("h0611_snum") & "")
        readH0611.Yoyangnum = Trim(Data.Rows(0)("h0611_yoyangnum") & "")
        readH0611.DamdangName = Trim(Data.Rows(0)("h0611_damdangname") & "")
        readH0611.ChongGunsu = Trim(Data.Rows(0)("h0611_chonggunsu") & "")
        readH0611.HwasangSu = Trim(Data.Rows(0)("h0611_hwasangsu") & "")
        ' GetStr(..., 0) is applied only to the free-text Chamgo; the other header fields are just
        ' trimmed.
        readH0611.Chamgo = GetStr(Trim(Data.Rows(0)("h0611_chamgo") & ""), 0)
        Dim wTxt1 As String = ""
        wTxt1 = HLeft(readH0611.sinNum, 12, False) + HLeft(readH0611.sNum, 4, False) + HLeft(readH0611.Yoyangnum, 8, False)
        ' HwasangSu takes the 4 positions after ChongGunsu, so the header widths add up to 1802.
        wTxt1 = wTxt1 + HLeft(readH0611.DamdangName, 20, False) + HLeft(readH0611.ChongGunsu, 4, False) + HLeft(readH0611.HwasangSu, 4, False) + HLeft(readH0611.Chamgo, 1750, False)
        Easy.WriteLine(wTxt1)

        Data = Nothing
        Easy.Close()

        wTxt = " SELECT * FROM h0612 "
        wTxt = wTxt & vbCrLf & " WHERE h0612_sinnum = '" & MySqlHelper.EscapeString(sinNum) & "' "
        ' The sort keeps the lines for one tNum, tGubun and sSinNum together and in julNum order
        ' within them.
        wTxt = wTxt & vbCrLf & " ORDER BY h0612_tnum, h0612_tgubun, h0612_ssinnum, h0612_julnum ASC "
        Data = My_SELECT(myCon, wTxt, "")
        If Data.Rows.Count = 0 Then
            Data = Nothing
            Return False
        End If
        Easy = New System.IO.StreamWriter(wH0611_2, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        Dim JDataCount As Long = Data.Rows.Count
        Dim Jeon As Long = 0
        Dim RecCount As Long
        For Each dRow As DataRow In Data.Rows
            Application.DoEvents()
            Jeon += 1
            readH0612.sinNum = Trim(dRow("h0612_sinnum") & "")
            readH0612.tNum = Trim(dRow("h0612_tnum") & "")
            readH0612.tGubun = Trim(dRow("h0612_tgubun") & "")
            readH0612.sSinNum = Trim(dRow("h0612_ssinnum") & "")
            readH0612.julNum = Trim(dRow("h0612_julnum") & "")
            readH0612.pumCode = Trim(dRow("h0612_pumcode") & "")
            readH0612.pumName = GetStr(Trim(dRow("h0612_pumname") & ""), 0)
            readH0612.HwaSu = Trim(dRow("h0612_hwasu") & "")
            readH0612.boNeyuk = Trim(dRow("h0612_boneyuk") & "")

            wTxt1 = ""
            ' The five leading key fields take 40 positions (12+12+1+12+3), the same key prefix
            ' written in the H061.3 lines.
            wTxt1 = HLeft(readH0612.sinNum, 12, False) + HLeft(readH0612.tNum, 12, False) + HLeft(readH0612.tGubun, 1, False) + HLeft(readH0612.sSinNum, 12, False) + HLeft(readH0612.julNum, 3, False)
            wTxt1 = wTxt1 + HLeft(readH0612.pumCode, 9, False) + HLeft(readH0612.pumName, 140, False) + HLeft(readH0612.HwaSu, 4, False) + HLeft(readH0612.boNeyuk, 35, False)
            Easy.WriteLine(wTxt1)

            RecCount = (Jeon / JDataCount) * 100
            Bar.Value = RecCount
            Bar.Text = RecCount & "%"
        Next
        Data = Nothing
        Easy.Close()

        wTxt = " SELECT * FROM h0613 "
        wTxt = wTxt & vbCrLf & " WHERE h0613_sinnum = '" & MySqlHelper.EscapeString(sinNum) & "' "
        wTxt = wTxt & vbCrLf & " ORDER BY h0613_tnum, h0613_tgubun, h0613_ssinnum, h0613_julnum ASC "
        Data = My_SELECT(myCon, wTxt, "")
        ' An empty h0613 fails the whole H061 build even though .1 and .2 are already on disk.
        If Data.Rows.Count = 0 Then
            Data = Nothing
            Return False
        End If
        Easy = New System.IO.StreamWriter(wH0611_3, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        For Each dRow As DataRow In Data.Rows
            readH0613.sinNum = Trim(dRow("h0613_sinnum") & "")
            readH0613.tNum = Trim(dRow("h0613_tnum") & "")
            readH0613.tGubun = Trim(dRow("h0613_tgubun") & "")
            readH0613.sSinNum = Trim(dRow("h0613_ssinnum") & "")
            readH0613.julNum = Trim(dRow("h0613_julnum") & "")
            readH0613.boGubun = Trim(dRow("h0613_bogubun") & "")
            readH0613.boMyung = Trim(dRow("h0613_bomyung") & "")

            wTxt1 = ""
            wTxt1 = HLeft(readH0613.sinNum, 12, False) + HLeft(readH0613.tNum, 12, False) + HLeft(readH0613.tGubun, 1, False) + HLeft(readH0613.sSinNum, 12, False) + HLeft(readH0613.julNum, 3, False)
            wTxt1 = wTxt1 + HLeft(readH0613.boGubun, 3, False) + HLeft(readH0613.boMyung, 70, False)
            Easy.WriteLine(wTxt1)
        Next
        Data = Nothing
        Easy.Close()
        Return True
    End Function

    ''' <summary>
    ''' Writes H070.1 to .3 from h0701, h0702 and h0703. Each table must have rows or False is
    ''' returned, and the header line's fields are read before the .1 file is opened.
    ''' </summary>
    Private Function H070Create(sinNum As String) As Boolean
        Dim wH0701_1 As String = EDISendDIR + "H070.1"
        Dim wH0701_2 As String = EDISendDIR + "H070.2"
        Dim wH0701_3 As String = EDISendDIR + "H070.3"

        Dim Data As DataTable
        Dim wTxt As String

        Dim readH0701 As H0701Record
        Dim readH0702 As H0702Record
        Dim readH0703 As H0703Record

        Bar.Value = 0
        wTxt = " SELECT * FROM h0701 "
        wTxt = wTxt & vbCrLf & " WHERE h0701_sinnum = '" & MySqlHelper.EscapeString(sinNum) & "' "
        Data = My_SELECT(myCon, wTxt, "")
        If Data.Rows.Count = 0 Then
            Data = Nothing
            Return False
        End If
        readH0701.sinNum = Trim(Data.Rows(0)("h0701_sinnum") & "")
        readH0701.sNum = Trim(Data.Rows(0)("h0701_snum") & "")
        readH0701.Yoyangnum = Trim(Data.Rows(0)("h0701_yoyangnum") & "")
        readH0701.DamdangName = Trim(Data.Rows(0)("h0701_damdangname") & "")
        readH0701.ChongGunsu = Trim(Data.Rows(0)("h0701_chonggunsu") & "")
        readH0701.Chamgo = GetStr(Trim(Data.Rows(0)("h0701_chamgo") & ""), 0)
        Dim Easy As System.IO.StreamWriter
        Easy = New System.IO.StreamWriter(wH0701_1, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        Dim wTxt1 As String = ""
        wTxt1 = HLeft(readH0701.sinNum, 12, False) + HLeft(readH0701.sNum, 4, False) + HLeft(readH0701.Yoyangnum, 8, False)
        wTxt1 = wTxt1 + HLeft(readH0701.DamdangName, 20, False) + HLeft(readH0701.ChongGunsu, 4, False) + HLeft(readH0701.Chamgo, 1750, False)
        Easy.WriteLine(wTxt1)
        Data = Nothing
        Easy.Close()

        wTxt = " SELECT * FROM h0702 "
        wTxt = wTxt & vbCrLf & " WHERE h0702_sinnum = '" & MySqlHelper.EscapeString(sinNum) & "' "
        wTxt = wTxt & vbCrLf & " ORDER BY h0702_julnum ASC "
        Data = My_SELECT(myCon, wTxt, "")
        If Data.Rows.Count = 0 Then
            Data = Nothing
            Return False
        End If
        Easy = New System.IO.StreamWriter(wH0701_2, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        Dim JDataCount As Long = Data.Rows.Count
        Dim Jeon As Long = 0
        Dim RecCount As Long
        For Each dRow As DataRow In Data.Rows
            ' DoEvents on each detail row keeps the form repainting while the bar advances.
            Application.DoEvents()
            Jeon += 1
            readH0702.sinNum = Trim(dRow("h0702_sinnum") & "")
            readH0702.julNum = Trim(dRow("h0702_julnum") & "")
            readH0702.jojeGubun = Trim(dRow("h0702_jojegubun") & "")
            readH0702.toYuhyung = Trim(dRow("h0702_toyuhyung") & "")
            readH0702.juHyo = Trim(dRow("h0702_juhyo") & "")
            readH0702.pumCode = Trim(dRow("h0702_pumcode") & "")
            readH0702.pumMyung = GetStr(Trim(dRow("h0702_pummyung") & ""), 0)
            readH0702.gijaeYmd = Trim(dRow("h0702_gijaeymd") & "")
            readH0702.chungDanga = Trim(dRow("h0702_chungdanga") & "")
            readH0702.Size = Trim(dRow("h0702_size") & "")
            readH0702.Danwi = Trim(dRow("h0702_danwi") & "")
            readH0702.Chymd = Trim(dRow("h0702_chymd") & "")
            readH0702.Hyokwa = Trim(dRow("h0702_hyokwa") & "")
            readH0702.Yongbup = Trim(dRow("h0702_yongbup") & "")
            wTxt1 = ""
            ' Together with the next statement this builds 215 + 936 = 1151 positions per line, in
            ' the order of H0702Record.
            wTxt1 = HLeft(readH0702.sinNum, 12, False) + HLeft(readH0702.julNum, 3, False) + HLeft(readH0702.jojeGubun, 1, False) + HLeft(readH0702.toYuhyung, 1, False) + HLeft(readH0702.juHyo, 50, False) + HLeft(readH0702.pumCode, 8, False) + HLeft(readH0702.pumMyung, 140, False)
            wTxt1 = wTxt1 + HLeft(readH0702.gijaeYmd, 8, False) + HLeft(readH0702.chungDanga, 10, False) + HLeft(readH0702.Size, 140, False) + HLeft(readH0702.Danwi, 70, False) + HLeft(readH0702.Chymd, 8, False) + HLeft(readH0702.Hyokwa, 350, False) + HLeft(readH0702.Yongbup, 350, False)
            Easy.WriteLine(wTxt1)

            RecCount = (Jeon / JDataCount) * 100
            Bar.Value = RecCount
            Bar.Text = RecCount & "%"
        Next

        Data = Nothing
        Easy.Close()

        wTxt = " SELECT * FROM h0703 "
        wTxt = wTxt & vbCrLf & " WHERE h0703_sinnum = '" & MySqlHelper.EscapeString(sinNum) & "' "
        wTxt = wTxt & vbCrLf & " ORDER BY h0703_julnum ASC "
        Data = My_SELECT(myCon, wTxt, "")
        If Data.Rows.Count = 0 Then
            Data = Nothing
            Return False
        End If
        Easy = New System.IO.StreamWriter(wH0701_3, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        JDataCount = Data.Rows.Count
        For Each dRow As DataRow In Data.Rows
            readH0703.sinNum = Trim(dRow("h0703_sinnum") & "")
            readH0703.julNum = Trim(dRow("h0703_julnum") & "")
            readH0703.saupNum = Trim(dRow("h0703_saupnum") & "")
            readH0703.Sangho = GetStr(Trim(dRow("h0703_sangho") & ""), 0)
            readH0703.codeGubun = Trim(dRow("h0703_codegubun") & "")
            readH0703.yCode = Trim(dRow("h0703_ycode") & "")
            readH0703.Myung = Trim(dRow("h0703_myung") & "")
            readH0703.Size = Trim(dRow("h0703_size") & "")
            readH0703.Danwi = Trim(dRow("h0703_danwi") & "")
            readH0703.Ibymd = Trim(dRow("h0703_ibymd") & "")
            ' Val reads the amount as a number, Format pads it to eight integer digits and two
            ' decimals, and removing the point leaves ten digits with two implied decimals: 1234.5
            ' becomes 00001234.50 and then 0000123450.
            readH0703.dangDanga = Replace(Format(Val(Trim(dRow("h0703_dangdanga") & "")), "00000000.00"), ".", "")
            ' Same conversion with seven integer digits, giving nine digits: 2.5 becomes
            ' 0000002.50 and then 000000250.
            readH0703.bunRyang = Replace(Format(Val(Trim(dRow("h0703_bunyang") & "")), "0000000.00"), ".", "")
            readH0703.bunDanwi = Trim(dRow("h0703_bundanwi") & "")
            readH0703.bunDanga = Replace(Format(Val(Trim(dRow("h0703_bundanga") & "")), "0000000.00"), ".", "")

            wTxt1 = ""
            wTxt1 = HLeft(readH0703.sinNum, 12, False) + HLeft(readH0703.julNum, 3, False) + HLeft(readH0703.saupNum, 17, False) + HLeft(readH0703.Sangho, 35, False)
            wTxt1 = wTxt1 + HLeft(readH0703.codeGubun, 3, False) + HLeft(readH0703.yCode, 9, False) + HLeft(readH0703.Myung, 140, False) + HLeft(readH0703.Size, 140, False)
            wTxt1 = wTxt1 + HLeft(readH0703.Danwi, 70, False) + HLeft(readH0703.Ibymd, 8, False) + HLeft(readH0703.dangDanga, 10, False)
            ' The last three fields take 9+3+9 positions after the 10-digit unit price.
            wTxt1 = wTxt1 + HLeft(readH0703.bunRyang, 9, False) + HLeft(readH0703.bunDanwi, 3, False) + HLeft(readH0703.bunDanga, 9, False)
            Easy.WriteLine(wTxt1)
        Next
        Data = Nothing
        Easy.Close()
        Return True
    End Function

    ''' <summary>
    ''' Writes H080.1 to .3 from h0801, h0802 and h0803. The header line is built first but written
    ''' only after h0802 is found to have rows. Each h0802 detail runs its own h0803 query, so
    ''' sub-rows are written grouped under their detail in date order. The line numbers in .2 and .3
    ''' are produced here instead of being copied from the database.
    ''' </summary>
    Private Function H080Create(SNumber As String) As Boolean
        Dim Dats As DataTable
        Dim wTxt As String
        Dim wFile1 As String
        Dim wFile2 As String
        Dim wFile3 As String
        Dim readFile1 As H0801Data
        Dim readFile2 As H0802Data
        Dim readFile3 As H0803Data
        Dim wChar As String
        Dim BunRecord As Long
        Dim Prog As Long

        wTxt = " SELECT * FROM h0801 "
        wTxt = wTxt & vbCrLf & " WHERE h0801_sinnum = '" & MySqlHelper.EscapeString(SNumber) & "' "
        Dats = My_SELECT(myCon, wTxt, "")
        If Dats.Rows.Count = 0 Then
            Dats = Nothing
            Return False
        End If
        wChar = ""
        readFile1.sinNum = Trim(Dats.Rows(0)("h0801_sinnum") & "")
        ' Strings.Left only truncates, so a sinNum shorter than 12 is written at its own length
        ' and the fields after it start earlier; the same holds for sNum and Yoyangkiho.
        wChar = wChar + Strings.Left(readFile1.sinNum, 12)
        readFile1.sNum = Trim(Dats.Rows(0)("h0801_snum") & "")
        wChar = wChar + Strings.Left(readFile1.sNum, 4)
        readFile1.Yoyangkiho = Trim(Dats.Rows(0)("h0801_yoyangnum") & "")
        wChar = wChar + Strings.Left(readFile1.Yoyangkiho, 8)
        readFile1.JakName = Trim(Dats.Rows(0)("h0801_jakname") & "")
        wChar = wChar + HLeft(readFile1.JakName, 20, False)
        readFile1.HwakName = Trim(Dats.Rows(0)("h0801_hwakname") & "")
        wChar = wChar + HLeft(readFile1.HwakName, 20, False)
        readFile1.Ym = Trim(Dats.Rows(0)("h0801_symd") & "")
        ' The h0801_symd value is appended with no width applied.
        wChar = wChar + readFile1.Ym
        ' Val and Format give a five-digit zero-filled count: 42 becomes 00042.
        readFile1.ChongGunsu = Format(Val(Dats.Rows(0)("h0801_chonggunsu")), "00000")
        wChar = wChar + Strings.Left(readFile1.ChongGunsu, 5)
        readFile1.Chamgo = Trim(Dats.Rows(0)("h0801_chamgo") & "")
        wChar = wChar + HLeft(readFile1.Chamgo, 1750, False)

        Dats = Nothing

        wTxt = " SELECT * FROM h0802 "
        wTxt = wTxt & vbCrLf & " WHERE h0802_sinnum = '" & MySqlHelper.EscapeString(SNumber) & "'  "
        wTxt = wTxt & vbCrLf & " ORDER BY h0802_ycode ASC "
        Dats = My_SELECT(myCon, wTxt, "")
        ' Nothing has been written at this point, so an empty h0802 leaves no H080 files behind.
        If Dats.Rows.Count = 0 Then
            Dats = Nothing
            Return False
        End If
        wFile1 = EDISendDIR + "H080.1"
        Dim Easy1 As System.IO.StreamWriter
        Easy1 = New System.IO.StreamWriter(wFile1, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        Easy1.WriteLine(wChar)
        Easy1.Close()

        Bar.Value = 0
        wFile2 = EDISendDIR + "H080.2"
        Dim Easy2 As System.IO.StreamWriter
        Easy2 = New System.IO.StreamWriter(wFile2, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        wFile3 = EDISendDIR + "H080.3"
        Dim Easy3 As System.IO.StreamWriter
        Easy3 = New System.IO.StreamWriter(wFile3, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        ' BunRecord numbers the .2 lines and Prog numbers the .3 lines across the whole request;
        ' both start from zero on each call.
        BunRecord = 0
        Prog = 0
        wChar = ""
        For Each dRow As DataRow In Dats.Rows
            BunRecord += 1
            wChar = ""
            readFile2.sinNum = Trim(dRow("h0802_sinnum") & "")
            wChar = wChar + Strings.Left(readFile2.sinNum, 12)
            ' The database line number is kept only for the h0803 lookup below; the number written
            ' is the BunRecord sequence.
            readFile2.CjulNum = Format(dRow("h0802_cjulnum"), "00000")
            ' Five-digit sequence, so the first detail is written as 00001.
            wChar = wChar + Format(BunRecord, "00000")
            readFile2.GmMyung = Trim(dRow("h0802_gmmyung") & "")
            wChar = wChar + HLeft(readFile2.GmMyung, 35, False)
            readFile2.yCode = Trim(dRow("h0802_ycode") & "")
            wChar = wChar + Strings.Left(readFile2.yCode, 9)
            readFile2.Myung = Trim(dRow("h0802_myung") & "")
            wChar = wChar + HLeft(readFile2.Myung, 140, False)
            readFile2.Size = Trim(dRow("h0802_size") & "")
            wChar = wChar + HLeft(readFile2.Size, 140, False)
            readFile2.Danwi = Trim(dRow("h0802_danwi") & "")
            ' Danwi is written 140 wide here, while the other layouts give this field 70.
            wChar = wChar + HLeft(readFile2.Danwi, 140, False)
            readFile2.Bigo = Trim(dRow("h0802_julbigo") & "")

            wChar = wChar + HLeft(readFile2.Bigo, 140, False)
            ' Format with no decimal places yields ten zero-filled digits, so a fractional average
            ' is rounded.
            readFile2.AvgKumak = Format(Val(dRow("h0802_avgkumak")), "0000000000")
            wChar = wChar + Strings.Left(readFile2.AvgKumak, 10)
            readFile2.sunGubun = Trim(dRow("h0802_sungubun") & "")
            wChar = wChar + Strings.Left(readFile2.sunGubun, 1)
            Easy2.WriteLine(wChar)

            ' Sub-rows are matched on the request number and on the detail's CjulNum formatted to
            ' five digits, and are read in h0803_ymd order.
            wTxt = " SELECT * FROM h0803 "
            wTxt = wTxt & " WHERE h0803_sinnum = '" & MySqlHelper.EscapeString(SNumber) & "' "
            wTxt = wTxt & " AND h0803_cjulnum = '" & MySqlHelper.EscapeString(readFile2.CjulNum) & "' "
            wTxt = wTxt & " ORDER BY h0803_ymd ASC "
            Dim BunData As DataTable
            BunData = My_SELECT(myCon, wTxt, "")
            If BunData.Rows.Count > 0 Then
                For Each dRow1 As DataRow In BunData.Rows
                    Prog += 1
                    wChar = ""
                    readFile3.sinNum = Trim(dRow1("h0803_sinnum") & "")
                    wChar = wChar + Strings.Left(readFile3.sinNum, 12)
                    ' Prog runs on across details, so sub-row numbers never restart: 2 sub-rows
                    ' under the first detail and 1 under the next are numbered 00001, 00002 and
                    ' 00003.
                    readFile3.julNum = Format(Prog, "00000")
                    wChar = wChar + Strings.Left(readFile3.julNum, 5)
                    readFile3.Saupkiho = Trim(dRow1("h0803_saupkiho") & "")
                    wChar = wChar + HLeft(readFile3.Saupkiho, 17, False)
                    readFile3.SaupMyung = Trim(dRow1("h0803_saupmyung") & "")
                    wChar = wChar + HLeft(readFile3.SaupMyung, 35, False)
                    readFile3.Ymd = Trim(dRow1("h0803_ymd") & "")
                    wChar = wChar + HLeft(readFile3.Ymd, 8, False)
                    ' The quantity keeps two implied decimals: 12 becomes 00000012.00 and then
                    ' 0000001200, ten digits.
                    readFile3.Ibsu = Replace(Format(Val(dRow1("h0803_ibsu")), "00000000.00"), ".", "")
                    wChar = wChar + HLeft(readFile3.Ibsu, 10, False)
                    readFile3.IbDanga = Format(dRow1("h0803_ibdanga"), "0000000000")
                    wChar = wChar + HLeft(readFile3.IbDanga, 10, False)
                    readFile3.ChongKumak = Format(Val(dRow1("h0803_ibchongkumak")), "0000000000")
                    wChar = wChar + HLeft(readFile3.ChongKumak, 10, False)
                    readFile3.Bigo = Trim(dRow1("h0803_bigo") & "")
                    wChar = wChar + HLeft(readFile3.Bigo, 140, False)
                    ' Each sub-row carries the number its parent detail was written with, which
                    ' links .3 lines back to .2 lines.
                    readFile3.CjulNum = Format(BunRecord, "00000")
                    wChar = wChar + Strings.Left(readFile3.CjulNum, 5)
                    Easy3.WriteLine(wChar)
                Next
                ' After a detail that has sub-rows, BunRecord jumps to the total sub-row count so
                ' far when that is higher, and never moves backwards. Example: detail 1 is numbered
                ' 1 and has 3 sub-rows, so Prog becomes 3 and
                ' the next detail is numbered 4. Any change here must keep the .2 numbers and the
                ' parent numbers in .3 in step.
                BunRecord = Math.Max(BunRecord, Prog)
            End If
            BunData = Nothing
        Next
        Dats = Nothing
        ' The result is set before the writers close; both files are still closed before the
        ' function returns.
        H080Create = True
        Easy3.Close()
        Easy2.Close()
    End Function

    ''' <summary>
    ''' Writes M050.1 to .3 from m0501, m0502 and m0503, filtered on both LblSaup and the request
    ''' number. The header and m0502 must have rows or False is returned; m0503 may be empty, which
    ''' leaves an empty .3 file.
    ''' </summary>
    Private Function M050Create(sinNum As String) As Boolean
        Dim Data As DataTable
        Dim wTxt As String
        Dim wSaup As String = Trim(LblSaup)

        ' The bar is made visible here, but this builder never changes its value.
        Bar.Visible = True
        wTxt = " SELECT * FROM m0501 "
        wTxt = wTxt & vbCrLf & " WHERE m0501_saup = '" & MySqlHelper.EscapeString(wSaup) & "' "
        wTxt = wTxt & vbCrLf & " AND m0501_sinnum = '" & MySqlHelper.EscapeString(sinNum) & "' "
        Data = My_SELECT(myCon, wTxt, "")
        If Data.Rows.Count = 0 Then
            Data = Nothing
            Return False
        End If
        Dim writeString As String = ""
        Dim readM0501 As M0501Data
        ' Mid keeps up to ten characters starting at the third, so for a 12-character number it
        ' keeps characters 3 to 12 and drops the first two.
        readM0501.sinNum = Mid(sinNum, 3, 10)
        writeString = writeString + HLeft(readM0501.sinNum, 10, False)  ' 신청번호
        readM0501.sNum = Trim(Data.Rows(0)("m0501_snum") & "")
        writeString = writeString + HLeft(readM0501.sNum, 4, False)   ' 사업장기호
        readM0501.Yoyangkiho = Trim(Data.Rows(0)("m0501_yoyangkiho") & "")
        writeString = writeString + HLeft(readM0501.Yoyangkiho, 8, False)   ' 요양기관
        readM0501.Damdang = Trim(Data.Rows(0)("m0501_damdang") & "")
        writeString = writeString + HLeft(readM0501.Damdang, 20, False)   ' 담당자
        ' The count is zero-filled to four digits, so 7 becomes 0007, whereas the H and C headers
        ' copy ChongGunsu as stored text.
        readM0501.Gunsu = Format(Val(Data.Rows(0)("m0501_chonggunsu")), "0000")
        writeString = writeString + HLeft(readM0501.Gunsu, 4, False)
        readM0501.Chamgo = Trim(Data.Rows(0)("m0501_chamgo") & "")
        ' Chamgo is 350 wide here rather than the 1750 used by the H and C headers.
        writeString = writeString + HLeft(readM0501.Chamgo, 350, False)

        Data = Nothing
        'M050.1    화일생성
        wTxt = " SELECT * FROM m0502 "
        wTxt = wTxt & vbCrLf & " WHERE m0502_saup = '" & MySqlHelper.EscapeString(wSaup) & "' "
        wTxt = wTxt & vbCrLf & " AND m0502_sinnum = '" & MySqlHelper.EscapeString(sinNum) & "' "
        wTxt = wTxt & vbCrLf & " ORDER BY m0502_julnum ASC "
        Data = My_SELECT(myCon, wTxt, "")
        If Data.Rows.Count = 0 Then
            Data = Nothing
            Return False
        End If
        ' M050.1 is written only after m0502 is known to have rows, so an empty m0502 leaves no
        ' M050 files.
        Dim wFile1 As String = EDISendDIR + "M050.1"
        Dim Easy1 As System.IO.StreamWriter
        Easy1 = New System.IO.StreamWriter(wFile1, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        Easy1.WriteLine(writeString)
        Easy1.Close()
        '///////// M050.1 화일 생성
        Bar.Value = 0
        Dim wFile2 As String = EDISendDIR + "M050.2"
        Dim Easy2 As System.IO.StreamWriter
        Easy2 = New System.IO.StreamWriter(wFile2, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        writeString = ""
        Dim readM0502 As M0502Data

        For Each dRow As DataRow In Data.Rows
            writeString = ""
            readM0502.sinNum = Mid(sinNum, 3, 10)
            writeString = writeString + HLeft(readM0502.sinNum, 10, False)
            readM0502.sinGubun = Trim(dRow("m0502_singubun") & "")
            writeString = writeString + HLeft(readM0502.sinGubun, 1, False)
            ' Line numbers are zero-filled to three digits, so 5 becomes 005.
            readM0502.julNum = Format(Val(dRow("m0502_julnum")), "000")
            writeString = writeString + HLeft(readM0502.julNum, 3, False)
            readM0502.Code = Trim(dRow("m0502_ycode") & "")
            writeString = writeString + HLeft(readM0502.Code, 8, False)
            readM0502.Myung = Trim(dRow("m0502_myung") & "")
            writeString = writeString + HLeft(readM0502.Myung, 140, False)
            readM0502.Size = Trim(dRow("m0502_size") & "")
            writeString = writeString + HLeft(readM0502.Size, 140, False)
            readM0502.Danwi = Trim(dRow("m0502_danwi") & "")
            writeString = writeString + HLeft(readM0502.Danwi, 70, False)
            readM0502.saupNum = Trim(dRow("m0502_saupnum") & "")
            writeString = writeString + HLeft(readM0502.saupNum, 17, False)
            readM0502.Sangho = Trim(dRow("m0502_sangho") & "")
            writeString = writeString + HLeft(readM0502.Sangho, 35, False)
            readM0502.sunGubun = Trim(dRow("m0502_sungubun") & "")
            writeString = writeString + HLeft(readM0502.sunGubun, 1, False)
            readM0502.Ibymd = Trim(dRow("m0502_ibymd") & "")
            writeString = writeString + HLeft(readM0502.Ibymd, 8, False)
            ' Numeric columns pass through Val and Format, so a blank value becomes all zeros,
            ' seven of them for Ibsu.
            readM0502.Ibsu = Format(Val(Trim(dRow("m0502_ibsu") & "")), "0000000")
            writeString = writeString + HLeft(readM0502.Ibsu, 7, False)
            readM0502.IbDanga = Format(Val(Trim(dRow("m0502_ibdanga") & "")), "0000000000")
            writeString = writeString + HLeft(readM0502.IbDanga, 10, False)
            readM0502.gDanga = Format(Val(Trim(dRow("m0502_gdanga") & "")), "0000000000")
            writeString = writeString + HLeft(readM0502.gDanga, 10, False)
            Easy2.WriteLine(writeString)
        Next
        Data = Nothing
        Easy2.Close()
        '//////  M050.2 화일생성

        Dim wFile3 As String = EDISendDIR + "M050.3"
        Dim Easy3 As System.IO.StreamWriter
        ' Opened before the query, so the .3 file exists even with no m0503 rows.
        Easy3 = New System.IO.StreamWriter(wFile3, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        wTxt = " SELECT *, " & Decryptsql("m0503_jumin", "m0503jumin") & " FROM m0503 "
        wTxt = wTxt & vbCrLf & " WHERE m0503_saup = '" & MySqlHelper.EscapeString(wSaup) & "' "
        wTxt = wTxt & vbCrLf & " AND m0503_sinnum = '" & MySqlHelper.EscapeString(sinNum) & "' "
        ' Rows come ordered by line number, then chart, then use date.
        wTxt = wTxt & vbCrLf & " ORDER BY m0503_julnum ASC, m0503_chart ASC, m0503_useymd ASC "
        Data = My_SELECT(myCon, wTxt, "")
        If Data.Rows.Count > 0 Then
            Dim readM0503 As M0503Data
            For Each dRow As DataRow In Data.Rows
                writeString = ""
                readM0503.sinNum = Mid(sinNum, 3, 10)
                writeString = writeString + HLeft(readM0503.sinNum, 10, False)
                readM0503.sinGubun = Trim(dRow("m0503_singubun") & "")
                writeString = writeString + HLeft(readM0503.sinGubun, 1, False)
                readM0503.julNum = Format(Val(dRow("m0503_julnum")), "000")
                writeString = writeString + HLeft(readM0503.julNum, 3, False)
                ' The value read is the m0503jumin column, the second name given to Decryptsql in
                ' the select list, passed with the row's enctype through DecryptValue.
                readM0503.Jumin = DecryptValue(Trim(dRow("m0503jumin") & ""), Trim(dRow("m0503_enctype") & ""))
                writeString = writeString + HLeft(readM0503.Jumin, 13, False)
                readM0503.Suname = Trim(dRow("m0503_suname") & "")
                writeString = writeString + HLeft(readM0503.Suname, 20, False)
                readM0503.Useymd = Trim(dRow("m0503_useymd") & "")
                writeString = writeString + HLeft(readM0503.Useymd, 8, False)
                Easy3.WriteLine(writeString)
            Next
        End If
        Data = Nothing
        Easy3.Close()
        M050Create = True
        '/////////////////  M050.3  화일생성
    End Function

    ''' <summary>
    ''' Writes C100.1 and C100.2 from c1001 and c1002; both tables must have rows or False is
    ''' returned. The header gets a fixed version prefix, and btnMake_Click sends C100 output to the
    ''' H converter.
    ''' </summary>
    Private Function C100Create(sinNum As String) As Boolean
        Dim Data As DataTable
        Dim wTxt As String
        Dim wC1001_1 As String = EDISendDIR + "C100.1"
        Dim wC1001_2 As String = EDISendDIR + "C100.2"

        Dim readC1001 As C1001Record
        Dim readC1002 As C1002Record

        Bar.Value = 0
        wTxt = " SELECT * FROM c1001 "
        wTxt = wTxt & vbCrLf & " WHERE c1001_sinnum = '" & MySqlHelper.EscapeString(sinNum) & "' "
        Data = My_SELECT(myCon, wTxt, "")
        If Data.Rows.Count = 0 Then
            Data = Nothing
            Return False
        End If
        Dim Easy As System.IO.StreamWriter
        Easy = New System.IO.StreamWriter(wC1001_1, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        ' A three-character prefix, so the header widths add up to 3+12+4+8+20+4 = 51.
        readC1001.Version = "010"
        readC1001.sinNum = Trim(Data.Rows(0)("c1001_sinnum") & "")
        readC1001.sNum = Trim(Data.Rows(0)("c1001_snum") & "")
        readC1001.Yoyangnum = Trim(Data.Rows(0)("c1001_yoyangnum") & "")
        readC1001.DamdangName = Trim(Data.Rows(0)("c1001_damdangname") & "")
        readC1001.ChongGunsu = Trim(Data.Rows(0)("c1001_chonggunsu") & "")
        Dim wTxt1 As String = ""
        wTxt1 = HLeft(readC1001.Version, 3, False) + HLeft(readC1001.sinNum, 12, False) + HLeft(readC1001.sNum, 4, False) + HLeft(readC1001.Yoyangnum, 8, False) + HLeft(readC1001.DamdangName, 20, False) + HLeft(readC1001.ChongGunsu, 4, False)
        Easy.WriteLine(wTxt1)

        Data = Nothing
        Easy.Close()

        wTxt = " SELECT * FROM c1002 "
        wTxt = wTxt & vbCrLf & " WHERE c1002_sinnum = '" & MySqlHelper.EscapeString(sinNum) & "' "
        wTxt = wTxt & vbCrLf & " ORDER BY c1002_julnum ASC "
        Data = My_SELECT(myCon, wTxt, "")
        If Data.Rows.Count = 0 Then
            Data = Nothing
            Return False
        End If
        Easy = New System.IO.StreamWriter(wC1001_2, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        Dim JDataCount As Long = Data.Rows.Count
        Dim Jeon As Long = 0
        Dim RecCount As Long
        For Each dRow As DataRow In Data.Rows
            Application.DoEvents()
            Jeon += 1
            readC1002.sinNum = Trim(dRow("c1002_sinnum") & "")
            readC1002.codeGubun = Trim(dRow("c1002_codegubun") & "")
            readC1002.jinryoGubun = Trim(dRow("c1002_jinryogubun") & "")
            ' Three-digit zero-filled line number: 12 becomes 012.
            readC1002.julNum = Format(Val(Trim(dRow("c1002_julnum") & "")), "000")
            readC1002.yCode = Trim(dRow("c1002_ycode") & "")
            readC1002.Bunryu = GetStr(Trim(dRow("c1002_bunryu") & ""), 0)
            readC1002.Danga = Trim(dRow("c1002_danga") & "")
            readC1002.Ymd = Trim(dRow("c1002_ymd") & "")
            readC1002.attachFile = Trim(dRow("c1002_attachfile") & "")
            readC1002.Chamgo = Trim(dRow("c1002_chamgo") & "")
            wTxt1 = ""
            ' Widths are 12+3+1+1+8+140+10 here and 8+1+1750 on the next statement, 1934 in all.
            wTxt1 = HLeft(readC1002.sinNum, 12, False) + HLeft(readC1002.julNum, 3, False) + HLeft(readC1002.codeGubun, 1, False) + HLeft(readC1002.jinryoGubun, 1, False) + HLeft(readC1002.yCode, 8, False) + HLeft(readC1002.Bunryu, 140, False) + HLeft(readC1002.Danga, 10, False)
            wTxt1 = wTxt1 + HLeft(readC1002.Ymd, 8, False) + HLeft(readC1002.attachFile, 1, False) + HLeft(readC1002.Chamgo, 1750, False)
            Easy.WriteLine(wTxt1)

            RecCount = (Jeon / JDataCount) * 100
            Bar.Value = RecCount
            Bar.Text = RecCount & "%"
        Next
        Data = Nothing
        Easy.Close()
        Return True
    End Function

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs a full build: checks the title, sets up the folders, empties the send folder, writes
    ''' medlog.enc, calls one builder and, only on success, offers conversion.
    ''' </summary>
    Private Sub btnMake_Click(sender As Object, e As EventArgs) Handles btnMake.Click
        Dim wKubun As String = ""
        Dim retV As Boolean
        Dim mName As String
        Dim txt1, rTitle As String

        ' Only an empty title is rejected; a title of spaces passes this check.
        If txtTitle.Text = "" Then
            Msg("문서 제목을 입력해 주세요!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        ' EDIDirSeek is called before BasePath is read to form the send folder.
        EDIDirSeek("", "")
        EDISendDIR = BasePath + "\HIRAEDI\SEND\"
        ' Removes files left from earlier runs, including partial output from a failed build, so
        ' the converter sees only this run's files.
        SamFileDelete(BasePath + "\HIRAEDI\SEND\")
        '약파일 자료처리[변환]
        Call MedLogCreate()

        ' The request number is the year box as typed, the month and day zero-filled to two
        ' digits, then the number box: month 3 and day 7 become 03 and 07 between year and number.
        mName = txtYear.Text & Format(Val(txtMonth.Text), "00") & Format(Val(txtDay.Text), "00") & txtNum.Text

        rTitle = Trim(LblTbName)

        ' Upper-casing the first four characters makes the match case-insensitive; an unmatched
        ' prefix leaves retV False and the failure message is shown.
        Select Case UCase(Strings.Left(rTitle, 4))
            ' C060 reuses the H060 builder with its own prefix and goes to the H converter, while
            ' H060 goes to the converter named by WSREC.DDDir.
            Case "C060"
                retV = H060Create(Strings.Left(rTitle, 4), mName)
                wKubun = "H"
            Case "H060"
                retV = H060Create(Strings.Left(rTitle, 4), mName)
                wKubun = WSREC.DDDir
            Case "H070"
                retV = H070Create(mName)
                wKubun = WSREC.DDDir
            Case "H061"
                retV = H061Create(mName)
                wKubun = WSREC.DDDir
            Case "H080"
                retV = H080Create(mName)
                wKubun = WSREC.DDDir
            Case "M050"
                retV = M050Create(mName)
                wKubun = WSREC.DDDir
            Case "C100"
                retV = C100Create(mName)
                wKubun = "H"
        End Select
        If retV = True Then
            Msg("▷▶▷▶▷▶  자료가 성공적으로 생성되었습니다.!!!  ◀◁◀◁◀◁◀", MessageBoxButtons.OK, 1, "")
            txt1 = "생성된자료를 송신변환 하시겠습니까?"
            ' Conversion runs only after a successful build and only if the user answers Yes.
            If MsgBox(txt1, MsgBoxStyle.YesNo, "예시회사 (주)") = MsgBoxResult.Yes Then
                Call ediConveting(wKubun)
            End If
        Else
            Msg("자료가 생성되지 않았습니다.!!", MessageBoxButtons.OK, 1, "")
        End If
    End Sub

    ''' <summary>
    ''' Calls TableExist for the three M050 tables on load, before any build can run.
    ''' </summary>
    Private Sub frmSend_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call TableCreate()
    End Sub

    Private Sub txtBu_Enter(sender As Object, e As EventArgs) Handles txtBu.Enter
        Call textSel(txtBu)
    End Sub

    ''' <summary>
    ''' Enter (character 13) moves focus on to the title box, and setting KeyChar to Chr(0) stops
    ''' the key from being handled further.
    ''' </summary>
    Private Sub txtBu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBu.KeyPress
        If e.KeyChar = Chr("13") Then
            txtTitle.Focus()
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtDay_Enter(sender As Object, e As EventArgs) Handles txtDay.Enter
        Call textSel(txtDay)
    End Sub

    Private Sub txtDay_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDay.KeyPress
        If e.KeyChar = Chr("13") Then
            txtNum.Focus()
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtGm_Enter(sender As Object, e As EventArgs) Handles TxtGm.Enter
        Call textSel(TxtGm)
    End Sub

    ''' <summary>
    ''' Enter moves focus along TxtGm, txtBu, txtTitle, txtYear, txtMonth, txtDay and txtNum; txtNum
    ''' has no KeyPress handler, so Enter there is not redirected.
    ''' </summary>
    Private Sub txtGm_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtGm.KeyPress
        If e.KeyChar = Chr("13") Then
            txtBu.Focus()
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtMonth_Enter(sender As Object, e As EventArgs) Handles txtMonth.Enter
        Call textSel(txtMonth)
    End Sub

    Private Sub txtMonth_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMonth.KeyPress
        If e.KeyChar = Chr("13") Then
            txtDay.Focus()
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtNum_Enter(sender As Object, e As EventArgs) Handles txtNum.Enter
        Call textSel(txtNum)
    End Sub

    Private Sub txtTitle_Enter(sender As Object, e As EventArgs) Handles txtTitle.Enter
        Call textSel(txtTitle)
    End Sub

    Private Sub txtTitle_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTitle.KeyPress
        If e.KeyChar = Chr("13") Then
            txtYear.Focus()
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtYear_Enter(sender As Object, e As EventArgs) Handles txtYear.Enter
        Call textSel(txtYear)
    End Sub

    Private Sub txtYear_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtYear.KeyPress
        If e.KeyChar = Chr("13") Then
            txtMonth.Focus()
            e.KeyChar = Chr(0)
        End If
    End Sub
    ''' <summary>
    ''' Starts the converter for ediType: H runs exam.exe with -update, Y looks for WKTITCP.DLL and
    ''' calls WebediOpen, and any other value runs sndmap.exe. Each branch checks that its file
    ''' exists and shows a message instead of starting when it is missing.
    ''' </summary>
    Private Sub ediConveting(ediType As String)

        Dim naluPath, wFileName As String
        Dim wArg As String

        ' ediType comes from wKubun, which is the literal H for C060 and C100 and WSREC.DDDir for
        ' the other layouts.
        Select Case UCase(ediType)
            Case "H"
                wFileName = "c:\hira\ddmd\bin\exam.exe" '컨버팅
                If Dir(wFileName, FileAttribute.Normal) = "" Then
                    Msg("심평원 청구프로그램을 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If
                wArg = " -update"
                ProcStart(wFileName, wArg, ProcessWindowStyle.Normal)
            Case "Y"
                naluPath = Replace(Trim(WSREC.EdiSendDir), "TR\GEN_IN\", "")
                wFileName = naluPath & "ui\bin\WKTITCP.DLL" '컨버팅
                If Dir(wFileName, FileAttribute.Normal) = "" Then
                    Msg("WEB EDI를 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If
                ' ChDir changes the process's current directory before WebediOpen, and it stays
                ' changed after this method returns.
                ChDir(naluPath & "ui\bin\")
                WebediOpen(0)
            Case Else
                naluPath = Replace(Trim(WSREC.EdiSendDir), "TR\GEN_IN\", "")
                wFileName = naluPath & "ui\bin\sndmap.exe"
                If Dir(wFileName, FileAttribute.Normal) = "" Then
                    Msg("KT EDI(VAN)를 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If
                ProcessStart(wFileName, False)
        End Select

    End Sub

    ''' <summary>
    ''' Moves send files from srcDIR to dstDIR and keeps a timestamped copy under
    ''' srcDIR\backup\yyyyMM\. With onlyBackup True, dstDIR is neither emptied nor written and the
    ''' source files are kept, so only the backup copy is made.
    ''' </summary>
    Private Sub SAMFileCopy(srcDIR As String, dstDIR As String, Optional onlyBackup As Boolean = False)
        If onlyBackup = False Then SamFileDelete(dstDIR)
        Dim xfileName, Fn As String
        Dim bxfileName, bDirName As String
        Dim dxfileName As String
        Dim bkfileName As String

        bDirName = srcDIR + "\backup\"
        ' Creates the backup folder and then its month subfolder one level at a time, because
        ' MkDir makes a single folder.
        If Dir(bDirName, FileAttribute.Directory) = "" Then
            MkDir(bDirName)   '   송신화일 백업화일 위치
        End If
        bDirName = srcDIR + "\backup\" + Format(Today, "yyyyMM") + "\"
        If Dir(bDirName, FileAttribute.Directory) = "" Then
            MkDir(bDirName)   '   송신화일 백업화일 위치
        End If
        Dim bFName As String

        ' One 14-digit timestamp prefix is taken before the loop, so every file backed up in one
        ' call shares it and the files sort together.
        bFName = Format(Now, "yyyyMMddHHmmss")

        xfileName = srcDIR
        Fn = Dir(xfileName, FileAttribute.Directory)
        Do While Fn <> "" ' Start the loop.
            Application.DoEvents()
            If Trim(Fn) <> "." And Trim(Fn) <> ".." Then

                If (GetAttr(xfileName & Fn) And FileAttribute.Directory) <> FileAttribute.Directory Then
                    Dim wExtName As String '확장자
                    ' Files ending in ENC or GHP are handled whatever their name; medlog.enc
                    ' passes this test.
                    wExtName = UCase(Strings.Right(Fn, 3))
                    If wExtName = "ENC" OrElse wExtName = "GHP" Then
                        bxfileName = srcDIR + Fn
                        bkfileName = bDirName + bFName + Fn
                        dxfileName = dstDIR + Fn
                        If onlyBackup = False Then
                            Call CopyStatus(bxfileName, dxfileName, dstDIR)
                        End If
                        ' The backup copy is always made; in move mode the source is deleted only
                        ' after both copies.
                        Call CopyStatus(bxfileName, bkfileName, "")
                        If onlyBackup = False Then
                            Kill(bxfileName)
                        End If
                    Else
                        Dim wCode4 As String
                        wCode4 = UCase(Strings.Left(Fn, 4))
                        Select Case wCode4
                            ' Other files are handled only when their first four letters match one
                            ' of these prefixes, which covers every prefix the builders above
                            ' write, except M050, plus several others.
                            Case "H010", "M010", "M020", "H040", "D020", "K020", "C060", "H060", "H070", "H061", "H080", "C100"
                                bxfileName = srcDIR + Fn
                                bkfileName = bDirName + bFName + Fn
                                dxfileName = dstDIR + Fn
                                If onlyBackup = False Then
                                    Call CopyStatus(bxfileName, dxfileName, dstDIR)
                                End If
                                Call CopyStatus(bxfileName, bkfileName, "")
                                If onlyBackup = False Then
                                    Kill(bxfileName)
                                End If
                        End Select
                    End If
                End If
            End If
            Fn = Dir()
        Loop
    End Sub

    ''' <summary>
    ''' Copies one file with File.Copy, which raises an exception if dstFile already exists, then
    ''' loops with DoEvents while the source reports more bytes than the destination.
    ''' </summary>
    Private Sub CopyStatus(srcFile As String, dstFile As String, Optional dstDIR As String = "")
        Dim FSrcInfo As New System.IO.FileInfo(srcFile)
        Dim FDstInfo As New System.IO.FileInfo(dstFile)

        IO.File.Copy(srcFile, dstFile)
        Do While FSrcInfo.Length > FDstInfo.Length
            Application.DoEvents()
        Loop
        FSrcInfo = Nothing
        FDstInfo = Nothing
    End Sub

    ''' <summary>
    ''' Selects the whole text of the box; the parameter is Object, so SelectionStart,
    ''' SelectionLength and Text are resolved at run time.
    ''' </summary>
    Private Sub textSel(txtObj As Object)
        txtObj.SelectionStart = 0
        txtObj.SelectionLength = txtObj.Text.length
    End Sub

    ''' <summary>
    ''' Calls TableExist for m0501, m0502 and m0503, the tables that M050Create reads.
    ''' </summary>
    Private Sub TableCreate()
        TableExist(myCon, "", WSREC.DBDir, "m0501", True)
        TableExist(myCon, "", WSREC.DBDir, "m0502", True)
        TableExist(myCon, "", WSREC.DBDir, "m0503", True)
    End Sub
End Class
