' Turns fixed-width text lines read from a StreamReader into EDI record values: ReadToF0202Record
' fills one F0202 from the stream, while ReadToF0102Record builds an F0102 array with one element
' per line. Both read until the reader reports end of stream, so each consumes everything left in
' it. Each field is the trimmed text that HMid or HLeft returns for a fixed start position and
' length. The F0102 reader picks a column layout for each line from the version F010VersionCheck
' returns, and may update earlier elements while reading later lines.
Partial Class frmEDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every line read overwrites all fields of the same Record, so the value returned holds the
    ''' last line's fields. On a stream already at its end the loop never runs, and Record is
    ''' returned with nothing assigned.
    ''' </summary>
    Private Function ReadToF0202Record(ByVal Reader As System.IO.StreamReader) As F0202
        Dim strTemp As String = ""
        Dim Record As F0202

        Do While Reader.EndOfStream = False
            strTemp = Reader.ReadLine
            ' Columns run back to back, each start being the previous start plus its width: jupNum
            ' at 9 for 7 gives 16 for mcNum, and 16 plus 5 gives 21 for chIlyun. Positions 1 to 8
            ' are never read here.
            Record.jupNum = Trim(HMid(strTemp, 9, 7))
            Record.mcNum = Trim(HMid(strTemp, 16, 5))
            Record.chIlyun = Trim(HMid(strTemp, 21, 3))
            Record.cNum = Trim(HMid(strTemp, 24, 10))
            Record.mIlyun = Trim(HMid(strTemp, 34, 5))
            Record.Suname = Trim(HMid(strTemp, 39, 20))
            Record.SaupKiho = Trim(HMid(strTemp, 59, 11))
            Record.BonHwanKumak = Trim(HMid(strTemp, 70, 10))
            Record.bhBonMinus = Trim(HMid(strTemp, 80, 10))
            Record.pBonMinus = Trim(HMid(strTemp, 90, 10))
            Record.sbonMinus = Trim(HMid(strTemp, 100, 10))
            Record.BonAddKumak = Trim(HMid(strTemp, 110, 10))
            Record.bhBonAdd = Trim(HMid(strTemp, 120, 10))
            Record.pBonAdd = Trim(HMid(strTemp, 130, 10))
            Record.sbonAdd = Trim(HMid(strTemp, 140, 10))
            Record.JinYuhyung = Trim(HMid(strTemp, 150, 2))
            Record.Gongsang = Trim(HMid(strTemp, 152, 1))
            Record.Jungno = Trim(HMid(strTemp, 153, 20))
            Record.Chojin = Trim(HMid(strTemp, 173, 10))
            Record.Jaejin = Trim(HMid(strTemp, 183, 10))
            Record.cChongKumak = Trim(HMid(strTemp, 193, 10))
            Record.cBoninKumak = Trim(HMid(strTemp, 203, 10))
            Record.cCtKumak = Trim(HMid(strTemp, 213, 10))
            ' MriKumak takes no column and is always set to 0, so cCtKumak at 213 for 10 hands
            ' position 223 straight to cJaeryoKumak.
            Record.MriKumak = 0
            Record.cJaeryoKumak = Trim(HMid(strTemp, 223, 10))
            Record.cJangKumak = Trim(HMid(strTemp, 233, 10))
            Record.cChungKumak = Trim(HMid(strTemp, 243, 10))
            Record.cJiwon = Trim(HMid(strTemp, 253, 10))
            Record.cSangKumak = Trim(HMid(strTemp, 263, 10))
            Record.cChong = Trim(HMid(strTemp, 273, 10))
            Record.cAChong = Trim(HMid(strTemp, 283, 10))
            Record.cBChong = Trim(HMid(strTemp, 293, 10))
            Record.cBChung = Trim(HMid(strTemp, 303, 10))
            Record.cDrugMargin = Trim(HMid(strTemp, 313, 10))
            Record.cSChong = Trim(HMid(strTemp, 323, 10))
            Record.cAChongKumak = Trim(HMid(strTemp, 333, 10))
            Record.cbhBonKumak = Trim(HMid(strTemp, 343, 10))
            Record.cpChongKumak = Trim(HMid(strTemp, 353, 10))
            Record.cpBonKumak = Trim(HMid(strTemp, 363, 10))
            Record.cpChungKumak = Trim(HMid(strTemp, 373, 10))
            Record.cpBChungKumak = Trim(HMid(strTemp, 383, 10))
            Record.Gubun = Trim(HMid(strTemp, 393, 1))
            Record.sChongKumak = Trim(HMid(strTemp, 394, 10))
            Record.sBoninKumak = Trim(HMid(strTemp, 404, 10))
            Record.sBoKumak = Trim(HMid(strTemp, 414, 10))
            Record.sSutakKumak = Trim(HMid(strTemp, 424, 10))
            Record.sSimsaKumak = Trim(HMid(strTemp, 434, 10))
            Record.sJaeryoKumak = Trim(HMid(strTemp, 444, 10))
            Record.sJangKumak = Trim(HMid(strTemp, 454, 10))
            Record.Jo1Kumak = Trim(HMid(strTemp, 464, 10))
            Record.Jo2Kumak = Trim(HMid(strTemp, 474, 10))
            Record.sJiwon = Trim(HMid(strTemp, 484, 10))
            Record.sSangKumak = Trim(HMid(strTemp, 494, 10))
            Record.sChong = Trim(HMid(strTemp, 504, 10))
            Record.sBChung = Trim(HMid(strTemp, 514, 10))
            Record.ssBChung = Trim(HMid(strTemp, 524, 10))
            Record.sDrugMargin = Trim(HMid(strTemp, 534, 10))
            Record.sSChong = Trim(HMid(strTemp, 544, 10))
            Record.sAChongKumak = Trim(HMid(strTemp, 554, 10))
            Record.sbhBonKumak = Trim(HMid(strTemp, 564, 10))
            Record.spChongKumak = Trim(HMid(strTemp, 574, 10))
            Record.spBonKumak = Trim(HMid(strTemp, 584, 10))
            Record.spChungKumak = Trim(HMid(strTemp, 594, 10))
            Record.spBChungKumak = Trim(HMid(strTemp, 604, 10))
            Record.ChojinHaesu = Trim(HMid(strTemp, 614, 2))
            Record.ChoGasanHaesu = Trim(HMid(strTemp, 616, 2))
            Record.JaejinHaesu = Trim(HMid(strTemp, 618, 2))
            Record.JaeGasanHaesu = Trim(HMid(strTemp, 620, 2))
            Record.NewonIlsu = Trim(HMid(strTemp, 622, 3))
            Record.ToyakIlsu = Trim(HMid(strTemp, 625, 3))
            Record.CherHaesu = Trim(HMid(strTemp, 628, 3))
            Record.Gaesiil = Trim(HMid(strTemp, 631, 8))
            Record.DamdangJo = Trim(HMid(strTemp, 639, 2))
            Record.SpecialKiho = Trim(HMid(strTemp, 641, 4))
            Record.JuSkCode = Trim(HMid(strTemp, 645, 6))
            ' Bigo is the last and widest slice, 1750 from 651, so the fields read here reach
            ' position 2400 of the line.
            Record.Bigo = Trim(HMid(strTemp, 651, 1750))
        Loop

        Return Record

    End Function

    '20256월 적용
    Private Function ReadToF0102Record(ByVal Reader As System.IO.StreamReader) As F0102()

        ' Stays Nothing when the stream is empty, because the ReDim only runs inside the loop, so
        ' callers get Nothing rather than an empty array.
        Dim paramRecords() As F0102 = Nothing
        Dim strTemp As String = ""

        Dim j As Integer = 0
        Do While Reader.EndOfStream = False
            strTemp = Reader.ReadLine()

            ' Grows the array by one per line and keeps earlier elements, so element j holds the
            ' j-th line read, counting from zero.
            ReDim Preserve paramRecords(j)
            With paramRecords(j)
                .SinGubun = Trim(HLeft(strTemp, 1))
                .Jupymd = Trim(HMid(strTemp, 2, 8))
                ' SinGubun and Jupymd are read before the layout is known because F010VersionCheck
                ' needs both to return the version that selects the column map below.
                .Version = F010VersionCheck(.Jupymd, .SinGubun)
                Select Case Trim(.Version)
                    Case "062"
                        ' jupNum is set before the Gubun test so that the search over earlier
                        ' elements can compare against it.
                        .jupNum = Trim(HMid(strTemp, 13, 7))
                        .Gubun = Trim(HMid(strTemp, 10, 3))
                        If Trim(HMid(strTemp, 10, 3)) = "7AT" Then
                            .Gubun7AT = Trim(HMid(strTemp, 10, 3))
                        Else
                            ' Scans only earlier elements, because the upper bound stops one short
                            ' of the current index; for the first line UBound is 0 and the loop
                            ' does not run. Only the first earlier element with the same jupNum
                            ' receives the code, e.g. a third line with code 7ET and the first
                            ' line's jupNum sets Gubun7ET on element 0.
                            For i As Integer = 0 To UBound(paramRecords) - 1
                                If paramRecords(i).jupNum = .jupNum Then
                                    paramRecords(i).Gubun7ET = Trim(HMid(strTemp, 10, 3))
                                    Exit For
                                End If
                            Next
                            ' The current element also keeps the code in Gubun7ET, whether or not
                            ' an earlier match was found.
                            .Gubun7ET = Trim(HMid(strTemp, 10, 3))
                        End If
                        .BoJongGubun = Trim(HMid(strTemp, 20, 1))
                        .ChNum = Trim(HMid(strTemp, 21, 12))
                        .SutakKiho = Trim(HMid(strTemp, 33, 8))
                        .Jupgubun = Trim(HMid(strTemp, 41, 1))
                        .Gensu = Trim(HMid(strTemp, 42, 6))
                        ' In this layout chungKumak is 12 wide, which pushes Ym to 60 and Chunggu
                        ' to 66, both read from their own columns.
                        .chungKumak = Trim(HMid(strTemp, 48, 12))
                        .Ym = Trim(HMid(strTemp, 60, 6))
                        .Chunggu = Trim(HMid(strTemp, 66, 1))
                    Case Else
                        .Gubun = Trim(HMid(strTemp, 10, 3))
                        .jupNum = Trim(HMid(strTemp, 13, 7))
                        .BoJongGubun = Trim(HMid(strTemp, 20, 1))
                        .ChNum = Trim(HMid(strTemp, 21, 12))
                        .SutakKiho = Trim(HMid(strTemp, 33, 8))
                        .Jupgubun = Trim(HMid(strTemp, 41, 1))
                        .Gensu = Trim(HMid(strTemp, 42, 6))
                        ' Other versions read a 10-wide chungKumak and have no Ym or Chunggu
                        ' columns, so Ym is taken as the first six characters of ChNum and Chunggu
                        ' is left empty.
                        .chungKumak = Trim(HMid(strTemp, 48, 10))
                        .Ym = Strings.Left(.ChNum, 6)
                        .Chunggu = ""
                End Select

            End With
            j = j + 1
        Loop

        Return paramRecords

    End Function


End Class
