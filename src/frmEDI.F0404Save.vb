' Turns one fixed-width text record into one row of the MySQL table f0404. The first four fields
' are read at fixed positions and passed to F040VersionCheck, whose returned code picks one of
' seven column layouts; a blank code means the record is ignored. Each field is cut out and
' trimmed. Numeric fields are run through SosuGaesan or forced to 0 so they can be spliced
' unquoted into SQL, while text fields are escaped and quoted. The caller keeps Dup and svKey
' across successive records, which lets consecutive records with the same leading key be numbered
' 1, 2, 3 before the REPLACE INTO statement runs.
Imports cspModCommon
Imports MySql.Data.MySqlClient

Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' LineRec is one record of the file. Dup and svKey are ByRef so their values survive from one
    ''' call to the next: svKey holds the key of the previous record and Dup how many records in a
    ''' row have had it. The caller must pass the same two variables for every record of one file,
    ''' in file order, or the numbering restarts.
    ''' </summary>
    Private Sub F0404Save(LineRec As String, ByRef Dup As Long, ByRef svKey As String)

        ' Every field is held as a String, even amounts; the literal 0 assigned later becomes "0",
        ' so each value can be concatenated straight into the SQL text.
        Dim f0404_YYYY As String
        Dim f0404_MM As String
        Dim f0404_SSS As String
        Dim f0404_SSAYU2 As String
        Dim f0404_SHSANGHO As String = ""
        Dim f0404_SYEQUIPKD As String = ""
        Dim f0404_SYEQUIPCD As String = ""
        Dim f0404_SSUL As String = ""
        Dim f0404_SEUIKYEQUIP As String = ""
        Dim f0404_JUPSU_NO As String = ""
        Dim f0404_MILLYUN As String = ""
        Dim f0404_Hcode As String = ""
        Dim f0404_SSayu As String = ""
        Dim f0404_SGasan As String = ""
        Dim f0404_SYCode As String = ""
        Dim f0404_SIlTo As String = ""
        Dim f0404_SChongTo As String = ""
        Dim f0404_JSayu As String = ""
        Dim f0404_JJaego As String = ""
        Dim f0404_JYCode As String = ""
        Dim f0404_JDanga As String = ""
        Dim f0404_JIlTo As String = ""
        Dim f0404_JChongTo As String = ""
        Dim f0404_JungSanKumak As String = ""
        Dim f0404_JEAeYangAmt As String = ""
        Dim f0404_BIGO As String = ""
        Dim ATcCode As String = ""
        Dim rSql As String = ""
        Dim f0404_SDanga As String = ""
        Dim f0404_JJokUmak As String = ""
        Dim f0404_JILLYUN As String = ""
        Dim f0404_JGubun As String = ""
        Dim f0404_SJoKumak As String = ""
        Dim f0404_SimSaKumak As String = ""
        Dim f0404_SGunGeo As String = ""
        Dim f0404_SSeBuSayu As String = ""
        Dim f0404_JSeBuSayu As String = ""
        Dim f0404_JUngYongAmt As String = ""
        Dim Key_Field As String = ""

        ' The four leading fields sit at the same positions in every layout, which is why they can
        ' be read before the layout is known. Each starts where the previous ends: 9 + 8 = 17, 17
        ' + 7 = 24.
        f0404_YYYY = Trim(HLeft(LineRec, 8, False))
        f0404_MM = Trim(HMid(LineRec, 9, 8, False))
        f0404_SSS = Trim(HMid(LineRec, 17, 7, False))
        f0404_SSAYU2 = Trim(HMid(LineRec, 24, 3, False))

        ' The fourth argument is always an empty string here. Only the trimmed result is used, and
        ' it selects the layout below.
        ATcCode = F040VersionCheck(f0404_YYYY, f0404_MM, f0404_SSS, f0404_SSAYU2, "")
        ' A blank code skips the whole record: no SQL runs, and Dup and svKey are left as they
        ' were, so a run count carries on across the skipped record.
        If Trim(ATcCode) <> "" Then
            ' Defaults for fields that some layouts lack. The integer 0 becomes the string "0", a
            ' valid unquoted SQL number, while JILLYUN, JGubun and SSUL become empty strings,
            ' which are always quoted later. A code that matches no Case below keeps every field
            ' at these defaults and declaration values, so only the four leading fields carry data
            ' into the row.
            f0404_SSayu = 0 : f0404_SGasan = 0 : f0404_SDanga = 0 : f0404_JDanga = 0 : f0404_JIlTo = 0
            f0404_JJokUmak = 0 : f0404_JILLYUN = "" : f0404_JGubun = ""
            f0404_SJoKumak = 0 : f0404_SimSaKumak = 0 : f0404_SSeBuSayu = 0 : f0404_JSeBuSayu = 0 : f0404_JUngYongAmt = 0
            f0404_SSUL = ""
            ' The Cases are compared as strings and the first match wins. Because "091" sorts
            ' above every other listed code, the open-ended first Case cannot take any of them; it
            ' does take any code sorting at or above "091", such as "100".
            Select Case Trim(ATcCode)
                ' Widest layout. Compared with 082 to 088, the amount at 68 is 12 wide instead of
                ' 10, so later fields start 2 later (80 instead of 78). The amount at 164 is also
                ' 12 instead of 10, adding another 2 (JIlTo at 176 instead of 172).
                Case Is >= "091"

                    ' These three give the same values as the reads above, since the positions are
                    ' identical; every Case repeats them.
                    f0404_MM = Trim(HMid(LineRec, 9, 8, False))
                    f0404_SSS = Trim(HMid(LineRec, 17, 7, False))
                    f0404_SSAYU2 = Trim(HMid(LineRec, 24, 3, False))

                    ' From here each field starts where the previous one ends: 27 + 10 = 37, 37 +
                    ' 6 = 43, and so on. Widening any one field shifts every later start.
                    f0404_SHSANGHO = Trim(HMid(LineRec, 27, 10, False))
                    f0404_SYEQUIPKD = Trim(HMid(LineRec, 37, 6, False))
                    f0404_SYEQUIPCD = Trim(HMid(LineRec, 43, 5, False))
                    f0404_SSUL = Trim(HMid(LineRec, 48, 2, False))
                    f0404_SEUIKYEQUIP = Trim(HMid(LineRec, 50, 4, False))
                    f0404_JUPSU_NO = Trim(HMid(LineRec, 54, 2, False))
                    f0404_JILLYUN = Trim(HMid(LineRec, 56, 2, False))
                    f0404_MILLYUN = Trim(HMid(LineRec, 58, 1, False))
                    f0404_Hcode = Trim(HMid(LineRec, 59, 9, False))

                    f0404_SSayu = Trim(HMid(LineRec, 68, 12, False))
                    f0404_SGasan = Trim(HMid(LineRec, 80, 7, False))
                    f0404_SYCode = Trim(HMid(LineRec, 87, 3, False))
                    f0404_SDanga = Trim(HMid(LineRec, 90, 9, False))
                    f0404_SIlTo = Trim(HMid(LineRec, 99, 10, False))
                    f0404_SChongTo = Trim(HMid(LineRec, 109, 10, False))
                    f0404_SJoKumak = Trim(HMid(LineRec, 119, 10, False))

                    f0404_SimSaKumak = Trim(HMid(LineRec, 129, 10, False))
                    f0404_SGunGeo = Trim(HMid(LineRec, 139, 10, False))
                    f0404_JSayu = Trim(HMid(LineRec, 149, 2, False))
                    f0404_JJaego = Trim(HMid(LineRec, 151, 2, False))
                    f0404_JGubun = Trim(HMid(LineRec, 153, 2, False))
                    f0404_JYCode = Trim(HMid(LineRec, 155, 9, False))
                    f0404_JDanga = Trim(HMid(LineRec, 164, 12, False))
                    f0404_JIlTo = Trim(HMid(LineRec, 176, 7, False))

                    f0404_JChongTo = Trim(HMid(LineRec, 183, 3, False))
                    f0404_JJokUmak = Trim(HMid(LineRec, 186, 9, False))
                    f0404_JungSanKumak = Trim(HMid(LineRec, 195, 10, False))
                    f0404_JEAeYangAmt = Trim(HMid(LineRec, 205, 10, False))
                    f0404_SSeBuSayu = Trim(HMid(LineRec, 215, 10, False))
                    f0404_JSeBuSayu = Trim(HMid(LineRec, 225, 10, False))
                    f0404_JUngYongAmt = Trim(HMid(LineRec, 235, 10, False))

                    ' The remark text takes up to 1750 positions from 245 onward, after the last
                    ' amount field ends (235 + 10 = 245).
                    f0404_BIGO = Trim(HMid(LineRec, 245, 1750, False))

                    ' In every layout the two numeric arguments add up to the field's width. Here
                    ' SDanga and JJokUmak are 9 wide and get 5, 4, while SSayu and JDanga are 12
                    ' wide and get 10, 2. A value that is not numeric skips the call and is set to
                    ' 0 after the Select.
                    If IsNumeric(f0404_SDanga) Then f0404_SDanga = SosuGaesan(f0404_SDanga, 5, 4)
                    If IsNumeric(f0404_JJokUmak) Then f0404_JJokUmak = SosuGaesan(f0404_JJokUmak, 5, 4)
                    If IsNumeric(f0404_SSayu) Then f0404_SSayu = SosuGaesan(f0404_SSayu, 10, 2)

                    If IsNumeric(f0404_JDanga) Then f0404_JDanga = SosuGaesan(f0404_JDanga, 10, 2)

                ' Same field order as the 091 layout, but the amounts at 68 and 162 are 10 wide,
                ' so SosuGaesan gets 8, 2 for them.
                Case "082", "083", "085", "087", "088"

                    f0404_MM = Trim(HMid(LineRec, 9, 8, False))
                    f0404_SSS = Trim(HMid(LineRec, 17, 7, False))
                    f0404_SSAYU2 = Trim(HMid(LineRec, 24, 3, False))

                    f0404_SHSANGHO = Trim(HMid(LineRec, 27, 10, False))
                    f0404_SYEQUIPKD = Trim(HMid(LineRec, 37, 6, False))
                    f0404_SYEQUIPCD = Trim(HMid(LineRec, 43, 5, False))
                    f0404_SSUL = Trim(HMid(LineRec, 48, 2, False))
                    f0404_SEUIKYEQUIP = Trim(HMid(LineRec, 50, 4, False))
                    f0404_JUPSU_NO = Trim(HMid(LineRec, 54, 2, False))
                    f0404_JILLYUN = Trim(HMid(LineRec, 56, 2, False))
                    f0404_MILLYUN = Trim(HMid(LineRec, 58, 1, False))
                    f0404_Hcode = Trim(HMid(LineRec, 59, 9, False))

                    f0404_SSayu = Trim(HMid(LineRec, 68, 10, False))
                    f0404_SGasan = Trim(HMid(LineRec, 78, 7, False))
                    f0404_SYCode = Trim(HMid(LineRec, 85, 3, False))
                    f0404_SDanga = Trim(HMid(LineRec, 88, 9, False))
                    f0404_SIlTo = Trim(HMid(LineRec, 97, 10, False))
                    f0404_SChongTo = Trim(HMid(LineRec, 107, 10, False))
                    f0404_SJoKumak = Trim(HMid(LineRec, 117, 10, False))

                    f0404_SimSaKumak = Trim(HMid(LineRec, 127, 10, False))
                    f0404_SGunGeo = Trim(HMid(LineRec, 137, 10, False))
                    f0404_JSayu = Trim(HMid(LineRec, 147, 2, False))
                    f0404_JJaego = Trim(HMid(LineRec, 149, 2, False))
                    f0404_JGubun = Trim(HMid(LineRec, 151, 2, False))
                    f0404_JYCode = Trim(HMid(LineRec, 153, 9, False))
                    f0404_JDanga = Trim(HMid(LineRec, 162, 10, False))
                    f0404_JIlTo = Trim(HMid(LineRec, 172, 7, False))

                    f0404_JChongTo = Trim(HMid(LineRec, 179, 3, False))
                    f0404_JJokUmak = Trim(HMid(LineRec, 182, 9, False))
                    f0404_JungSanKumak = Trim(HMid(LineRec, 191, 10, False))
                    f0404_JEAeYangAmt = Trim(HMid(LineRec, 201, 10, False))
                    f0404_SSeBuSayu = Trim(HMid(LineRec, 211, 10, False))
                    f0404_JSeBuSayu = Trim(HMid(LineRec, 221, 10, False))
                    f0404_JUngYongAmt = Trim(HMid(LineRec, 231, 10, False))

                    f0404_BIGO = Trim(HMid(LineRec, 241, 1750, False))

                    If IsNumeric(f0404_SDanga) Then f0404_SDanga = SosuGaesan(f0404_SDanga, 5, 4)
                    If IsNumeric(f0404_JJokUmak) Then f0404_JJokUmak = SosuGaesan(f0404_JJokUmak, 5, 4)
                    If IsNumeric(f0404_SSayu) Then f0404_SSayu = SosuGaesan(f0404_SSayu, 8, 2)

                    If IsNumeric(f0404_JDanga) Then f0404_JDanga = SosuGaesan(f0404_JDanga, 8, 2)

                ' Differs from 082 to 088 only in SDanga at 88 and JJokUmak at 180 being 7 wide
                ' instead of 9. Later starts therefore move back 2 after SDanga (SIlTo at 95
                ' instead of 97) and 4 after JJokUmak, and SosuGaesan gets 5, 2 for both.
                Case "081"

                    f0404_MM = Trim(HMid(LineRec, 9, 8, False))
                    f0404_SSS = Trim(HMid(LineRec, 17, 7, False))
                    f0404_SSAYU2 = Trim(HMid(LineRec, 24, 3, False))

                    f0404_SHSANGHO = Trim(HMid(LineRec, 27, 10, False))
                    f0404_SYEQUIPKD = Trim(HMid(LineRec, 37, 6, False))
                    f0404_SYEQUIPCD = Trim(HMid(LineRec, 43, 5, False))
                    f0404_SSUL = Trim(HMid(LineRec, 48, 2, False))
                    f0404_SEUIKYEQUIP = Trim(HMid(LineRec, 50, 4, False))
                    f0404_JUPSU_NO = Trim(HMid(LineRec, 54, 2, False))
                    f0404_JILLYUN = Trim(HMid(LineRec, 56, 2, False))
                    f0404_MILLYUN = Trim(HMid(LineRec, 58, 1, False))
                    f0404_Hcode = Trim(HMid(LineRec, 59, 9, False))

                    f0404_SSayu = Trim(HMid(LineRec, 68, 10, False))
                    f0404_SGasan = Trim(HMid(LineRec, 78, 7, False))
                    f0404_SYCode = Trim(HMid(LineRec, 85, 3, False))
                    f0404_SDanga = Trim(HMid(LineRec, 88, 7, False))
                    f0404_SIlTo = Trim(HMid(LineRec, 95, 10, False))
                    f0404_SChongTo = Trim(HMid(LineRec, 105, 10, False))
                    f0404_SJoKumak = Trim(HMid(LineRec, 115, 10, False))

                    f0404_SimSaKumak = Trim(HMid(LineRec, 125, 10, False))
                    f0404_SGunGeo = Trim(HMid(LineRec, 135, 10, False))
                    f0404_JSayu = Trim(HMid(LineRec, 145, 2, False))
                    f0404_JJaego = Trim(HMid(LineRec, 147, 2, False))
                    f0404_JGubun = Trim(HMid(LineRec, 149, 2, False))
                    f0404_JYCode = Trim(HMid(LineRec, 151, 9, False))
                    f0404_JDanga = Trim(HMid(LineRec, 160, 10, False))
                    f0404_JIlTo = Trim(HMid(LineRec, 170, 7, False))

                    f0404_JChongTo = Trim(HMid(LineRec, 177, 3, False))
                    f0404_JJokUmak = Trim(HMid(LineRec, 180, 7, False))
                    f0404_JungSanKumak = Trim(HMid(LineRec, 187, 10, False))
                    f0404_JEAeYangAmt = Trim(HMid(LineRec, 197, 10, False))
                    f0404_SSeBuSayu = Trim(HMid(LineRec, 207, 10, False))
                    f0404_JSeBuSayu = Trim(HMid(LineRec, 217, 10, False))
                    f0404_JUngYongAmt = Trim(HMid(LineRec, 227, 10, False))

                    f0404_BIGO = Trim(HMid(LineRec, 237, 1750, False))

                    If IsNumeric(f0404_SDanga) Then f0404_SDanga = SosuGaesan(f0404_SDanga, 5, 2)
                    If IsNumeric(f0404_JJokUmak) Then f0404_JJokUmak = SosuGaesan(f0404_JJokUmak, 5, 2)
                    If IsNumeric(f0404_SSayu) Then f0404_SSayu = SosuGaesan(f0404_SSayu, 8, 2)

                    If IsNumeric(f0404_JDanga) Then f0404_JDanga = SosuGaesan(f0404_JDanga, 8, 2)

                ' No SSUL field here: SEUIKYEQUIP starts at 48 instead of 50, so every later start
                ' is 2 less than in 081 (SSayu at 66 instead of 68). SSUL keeps its empty default,
                ' which goes into both the key and the row.
                Case "080"

                    f0404_MM = Trim(HMid(LineRec, 9, 8, False))
                    f0404_SSS = Trim(HMid(LineRec, 17, 7, False))
                    f0404_SSAYU2 = Trim(HMid(LineRec, 24, 3, False))

                    f0404_SHSANGHO = Trim(HMid(LineRec, 27, 10, False))
                    f0404_SYEQUIPKD = Trim(HMid(LineRec, 37, 6, False))
                    f0404_SYEQUIPCD = Trim(HMid(LineRec, 43, 5, False))

                    f0404_SEUIKYEQUIP = Trim(HMid(LineRec, 48, 4, False))
                    f0404_JUPSU_NO = Trim(HMid(LineRec, 52, 2, False))
                    f0404_JILLYUN = Trim(HMid(LineRec, 54, 2, False))
                    f0404_MILLYUN = Trim(HMid(LineRec, 56, 1, False))
                    f0404_Hcode = Trim(HMid(LineRec, 57, 9, False))

                    f0404_SSayu = Trim(HMid(LineRec, 66, 10, False))
                    f0404_SGasan = Trim(HMid(LineRec, 76, 7, False))
                    f0404_SYCode = Trim(HMid(LineRec, 83, 3, False))
                    f0404_SDanga = Trim(HMid(LineRec, 86, 7, False))
                    f0404_SIlTo = Trim(HMid(LineRec, 93, 10, False))
                    f0404_SChongTo = Trim(HMid(LineRec, 103, 10, False))
                    f0404_SJoKumak = Trim(HMid(LineRec, 113, 10, False))

                    f0404_SimSaKumak = Trim(HMid(LineRec, 123, 10, False))
                    f0404_SGunGeo = Trim(HMid(LineRec, 133, 10, False))
                    f0404_JSayu = Trim(HMid(LineRec, 143, 2, False))
                    f0404_JJaego = Trim(HMid(LineRec, 145, 2, False))
                    f0404_JGubun = Trim(HMid(LineRec, 147, 2, False))
                    f0404_JYCode = Trim(HMid(LineRec, 149, 9, False))
                    f0404_JDanga = Trim(HMid(LineRec, 158, 10, False))
                    f0404_JIlTo = Trim(HMid(LineRec, 168, 7, False))

                    f0404_JChongTo = Trim(HMid(LineRec, 175, 3, False))
                    f0404_JJokUmak = Trim(HMid(LineRec, 178, 7, False))
                    f0404_JungSanKumak = Trim(HMid(LineRec, 185, 10, False))
                    f0404_JEAeYangAmt = Trim(HMid(LineRec, 195, 10, False))
                    f0404_SSeBuSayu = Trim(HMid(LineRec, 205, 10, False))
                    f0404_JSeBuSayu = Trim(HMid(LineRec, 215, 10, False))
                    f0404_JUngYongAmt = Trim(HMid(LineRec, 225, 10, False))

                    f0404_BIGO = Trim(HMid(LineRec, 235, 1750, False))

                    If IsNumeric(f0404_SDanga) Then f0404_SDanga = SosuGaesan(f0404_SDanga, 5, 2)
                    If IsNumeric(f0404_JJokUmak) Then f0404_JJokUmak = SosuGaesan(f0404_JJokUmak, 5, 2)
                    If IsNumeric(f0404_SSayu) Then f0404_SSayu = SosuGaesan(f0404_SSayu, 8, 2)

                    If IsNumeric(f0404_JDanga) Then f0404_JDanga = SosuGaesan(f0404_JDanga, 8, 2)

                ' Like 080 up to SChongTo, but SJoKumak, SimSaKumak and SGunGeo are absent, so
                ' JSayu starts at 113 right after SChongTo (103 + 10). SSeBuSayu, JSeBuSayu and
                ' JUngYongAmt are also absent and keep "0".
                Case "067", "068", "069"
                    f0404_MM = Trim(HMid(LineRec, 9, 8, False))
                    f0404_SSS = Trim(HMid(LineRec, 17, 7, False))
                    f0404_SSAYU2 = Trim(HMid(LineRec, 24, 3, False))

                    f0404_SHSANGHO = Trim(HMid(LineRec, 27, 10, False))
                    f0404_SYEQUIPKD = Trim(HMid(LineRec, 37, 6, False))
                    f0404_SYEQUIPCD = Trim(HMid(LineRec, 43, 5, False))

                    f0404_SEUIKYEQUIP = Trim(HMid(LineRec, 48, 4, False))
                    f0404_JUPSU_NO = Trim(HMid(LineRec, 52, 2, False))
                    f0404_JILLYUN = Trim(HMid(LineRec, 54, 2, False))
                    f0404_MILLYUN = Trim(HMid(LineRec, 56, 1, False))
                    f0404_Hcode = Trim(HMid(LineRec, 57, 9, False))

                    f0404_SSayu = Trim(HMid(LineRec, 66, 10, False))
                    f0404_SGasan = Trim(HMid(LineRec, 76, 7, False))
                    f0404_SYCode = Trim(HMid(LineRec, 83, 3, False))
                    f0404_SDanga = Trim(HMid(LineRec, 86, 7, False))
                    f0404_SIlTo = Trim(HMid(LineRec, 93, 10, False))
                    f0404_SChongTo = Trim(HMid(LineRec, 103, 10, False))

                    f0404_JSayu = Trim(HMid(LineRec, 113, 2, False))
                    f0404_JJaego = Trim(HMid(LineRec, 115, 2, False))
                    f0404_JGubun = Trim(HMid(LineRec, 117, 2, False))
                    f0404_JYCode = Trim(HMid(LineRec, 119, 9, False))
                    f0404_JDanga = Trim(HMid(LineRec, 128, 10, False))
                    f0404_JIlTo = Trim(HMid(LineRec, 138, 7, False))

                    f0404_JChongTo = Trim(HMid(LineRec, 145, 3, False))
                    f0404_JJokUmak = Trim(HMid(LineRec, 148, 7, False))
                    f0404_JungSanKumak = Trim(HMid(LineRec, 155, 10, False))
                    f0404_JEAeYangAmt = Trim(HMid(LineRec, 165, 10, False))

                    f0404_BIGO = Trim(HMid(LineRec, 175, 1750, False))

                    If IsNumeric(f0404_SDanga) Then f0404_SDanga = SosuGaesan(f0404_SDanga, 5, 2)
                    If IsNumeric(f0404_JJokUmak) Then f0404_JJokUmak = SosuGaesan(f0404_JJokUmak, 5, 2)
                    If IsNumeric(f0404_SSayu) Then f0404_SSayu = SosuGaesan(f0404_SSayu, 8, 2)

                    If IsNumeric(f0404_JDanga) Then f0404_JDanga = SosuGaesan(f0404_JDanga, 8, 2)

                ' Drops JILLYUN, so MILLYUN moves from 56 to 54. It also drops JGubun, so JYCode
                ' follows JJaego at 115. Both dropped fields stay empty strings in the row.
                Case "065", "066"
                    f0404_MM = Trim(HMid(LineRec, 9, 8, False))
                    f0404_SSS = Trim(HMid(LineRec, 17, 7, False))
                    f0404_SSAYU2 = Trim(HMid(LineRec, 24, 3, False))

                    f0404_SHSANGHO = Trim(HMid(LineRec, 27, 10, False))
                    f0404_SYEQUIPKD = Trim(HMid(LineRec, 37, 6, False))
                    f0404_SYEQUIPCD = Trim(HMid(LineRec, 43, 5, False))

                    f0404_SEUIKYEQUIP = Trim(HMid(LineRec, 48, 4, False))
                    f0404_JUPSU_NO = Trim(HMid(LineRec, 52, 2, False))
                    f0404_MILLYUN = Trim(HMid(LineRec, 54, 1, False))
                    f0404_Hcode = Trim(HMid(LineRec, 55, 9, False))

                    f0404_SSayu = Trim(HMid(LineRec, 64, 10, False))
                    f0404_SGasan = Trim(HMid(LineRec, 74, 7, False))
                    f0404_SYCode = Trim(HMid(LineRec, 81, 3, False))
                    f0404_SDanga = Trim(HMid(LineRec, 84, 7, False))
                    f0404_SIlTo = Trim(HMid(LineRec, 91, 10, False))
                    f0404_SChongTo = Trim(HMid(LineRec, 101, 10, False))

                    f0404_JSayu = Trim(HMid(LineRec, 111, 2, False))
                    f0404_JJaego = Trim(HMid(LineRec, 113, 2, False))
                    f0404_JYCode = Trim(HMid(LineRec, 115, 9, False))
                    f0404_JDanga = Trim(HMid(LineRec, 124, 10, False))
                    f0404_JIlTo = Trim(HMid(LineRec, 134, 7, False))

                    f0404_JChongTo = Trim(HMid(LineRec, 141, 3, False))
                    f0404_JJokUmak = Trim(HMid(LineRec, 144, 7, False))
                    f0404_JungSanKumak = Trim(HMid(LineRec, 151, 10, False))
                    f0404_JEAeYangAmt = Trim(HMid(LineRec, 161, 10, False))

                    f0404_BIGO = Trim(HMid(LineRec, 171, 1750, False))

                    If IsNumeric(f0404_SDanga) Then f0404_SDanga = SosuGaesan(f0404_SDanga, 5, 2)
                    If IsNumeric(f0404_JJokUmak) Then f0404_JJokUmak = SosuGaesan(f0404_JJokUmak, 5, 2)
                    If IsNumeric(f0404_SSayu) Then f0404_SSayu = SosuGaesan(f0404_SSayu, 8, 2)

                    If IsNumeric(f0404_JDanga) Then f0404_JDanga = SosuGaesan(f0404_JDanga, 8, 2)

                ' Also drops SDanga and JJokUmak: SIlTo follows SYCode at 84, and JungSanKumak
                ' follows JChongTo at 137. Both keep the default "0", which still passes IsNumeric
                ' and goes through SosuGaesan below.
                Case "063", "064"
                    f0404_MM = Trim(HMid(LineRec, 9, 8, False))
                    f0404_SSS = Trim(HMid(LineRec, 17, 7, False))
                    f0404_SSAYU2 = Trim(HMid(LineRec, 24, 3, False))

                    f0404_SHSANGHO = Trim(HMid(LineRec, 27, 10, False))
                    f0404_SYEQUIPKD = Trim(HMid(LineRec, 37, 6, False))
                    f0404_SYEQUIPCD = Trim(HMid(LineRec, 43, 5, False))

                    f0404_SEUIKYEQUIP = Trim(HMid(LineRec, 48, 4, False))
                    f0404_JUPSU_NO = Trim(HMid(LineRec, 52, 2, False))
                    f0404_MILLYUN = Trim(HMid(LineRec, 54, 1, False))
                    f0404_Hcode = Trim(HMid(LineRec, 55, 9, False))

                    f0404_SSayu = Trim(HMid(LineRec, 64, 10, False))
                    f0404_SGasan = Trim(HMid(LineRec, 74, 7, False))
                    f0404_SYCode = Trim(HMid(LineRec, 81, 3, False))
                    f0404_SIlTo = Trim(HMid(LineRec, 84, 10, False))
                    f0404_SChongTo = Trim(HMid(LineRec, 94, 10, False))

                    f0404_JSayu = Trim(HMid(LineRec, 104, 2, False))
                    f0404_JJaego = Trim(HMid(LineRec, 106, 2, False))
                    f0404_JYCode = Trim(HMid(LineRec, 108, 9, False))
                    f0404_JDanga = Trim(HMid(LineRec, 117, 10, False))
                    f0404_JIlTo = Trim(HMid(LineRec, 127, 7, False))

                    f0404_JChongTo = Trim(HMid(LineRec, 134, 3, False))
                    f0404_JungSanKumak = Trim(HMid(LineRec, 137, 10, False))
                    f0404_JEAeYangAmt = Trim(HMid(LineRec, 147, 10, False))

                    f0404_BIGO = Trim(HMid(LineRec, 157, 1750, False))

                    If IsNumeric(f0404_SDanga) Then f0404_SDanga = SosuGaesan(f0404_SDanga, 5, 2)
                    If IsNumeric(f0404_JJokUmak) Then f0404_JJokUmak = SosuGaesan(f0404_JJokUmak, 5, 2)
                    If IsNumeric(f0404_SSayu) Then f0404_SSayu = SosuGaesan(f0404_SSayu, 8, 2)

                    If IsNumeric(f0404_JDanga) Then f0404_JDanga = SosuGaesan(f0404_JDanga, 8, 2)

            End Select

            ' Val reads the leading number of the field and Format pads it to four digits, so "7"
            ' becomes "0007" and a blank field "0000". The same number therefore always gives the
            ' same text in the key below.
            f0404_SEUIKYEQUIP = Format(Val(f0404_SEUIKYEQUIP), "0000")
            ' SGasan and JIlTo are 7 wide in every layout and always get 5, 2. Because their
            ' treatment does not depend on the layout, they are handled once here.
            If IsNumeric(f0404_SGasan) Then f0404_SGasan = SosuGaesan(f0404_SGasan, 5, 2) Else f0404_SGasan = 0

            ' Every value later spliced into the SQL without quotes must be a number. An empty
            ' field would leave a gap such as ", ," in the VALUES list and the statement would
            ' fail. IsNumeric is False for an empty string, so blanks become 0 here.
            If Not IsNumeric(f0404_SYCode) Then f0404_SYCode = 0
            If Not IsNumeric(f0404_SIlTo) Then f0404_SIlTo = 0
            If Not IsNumeric(f0404_SChongTo) Then f0404_SChongTo = 0

            If IsNumeric(f0404_JIlTo) Then f0404_JIlTo = SosuGaesan(f0404_JIlTo, 5, 2) Else f0404_JIlTo = 0
            If Not IsNumeric(f0404_JChongTo) Then f0404_JChongTo = 0
            If Not IsNumeric(f0404_JungSanKumak) Then f0404_JungSanKumak = 0
            If Not IsNumeric(f0404_JEAeYangAmt) Then f0404_JEAeYangAmt = 0

            If Not IsNumeric(f0404_SJoKumak) Then f0404_SJoKumak = 0
            If Not IsNumeric(f0404_SimSaKumak) Then f0404_SimSaKumak = 0
            If Not IsNumeric(f0404_SGunGeo) Then f0404_SGunGeo = 0
            If Not IsNumeric(f0404_SSeBuSayu) Then f0404_SSeBuSayu = 0
            If Not IsNumeric(f0404_JSeBuSayu) Then f0404_JSeBuSayu = 0
            If Not IsNumeric(f0404_JUngYongAmt) Then f0404_JUngYongAmt = 0

            ' These four went through SosuGaesan only when numeric, so letters or an empty field
            ' in them are zeroed here.
            If Not IsNumeric(f0404_SSayu) Then f0404_SSayu = 0
            If Not IsNumeric(f0404_SDanga) Then f0404_SDanga = 0
            If Not IsNumeric(f0404_JDanga) Then f0404_JDanga = 0
            If Not IsNumeric(f0404_JJokUmak) Then f0404_JJokUmak = 0

            ' BIGO is the one long free-text value; whatever GetStr returns is still escaped and
            ' quoted in the INSERT below.
            f0404_BIGO = GetStr(f0404_BIGO, 0)

            ' 2.관계 Key와 실제 Insert Key가 같은지를 Check-----------------
            Key_Field = f0404_YYYY & f0404_MM & f0404_SSS & f0404_SSAYU2 & f0404_SHSANGHO & f0404_SYEQUIPKD & f0404_SYEQUIPCD & f0404_SSUL & f0404_SEUIKYEQUIP

            ' The key is the first nine values joined with no separator. Any change from the
            ' previous record's key restarts the count, so Dup numbers runs of consecutive
            ' records, not all records sharing a key: keys A, A, B, A give Dup 1, 2, 1, 1.
            If Trim(svKey) <> Trim(Key_Field) Then
                Dup = 0
                svKey = Key_Field
            End If

            ' Because the reset sets 0 and this adds 1, the first record of a run gets 1, never 0.
            Dup = Dup + 1

            ' With MySQL's REPLACE, a new row that collides with an existing one on any primary or
            ' unique key of f0404 deletes and replaces it instead of raising a duplicate-key
            ' error.
            rSql = " REPLACE INTO f0404 "
            ' Columns and values are matched only by position, and the variable names do not line
            ' up with the column names. For example, the ninth value, f0404_SEUIKYEQUIP, fills
            ' f0404_julno, Dup fills f0404_dup, and f0404_SSayu fills f0404_sdanga. Both lists
            ' hold 37 entries, so adding or moving a column means moving its value to the same
            ' place.
            rSql = rSql & " ( f0404_jchasu, f0404_tymd, f0404_jupsuno, f0404_chilyun, f0404_yeonno, f0404_jilyun, f0404_milyun, f0404_hcode, f0404_julno, f0404_dup, f0404_ssayu, f0404_sgasan, "
            rSql = rSql & " f0404_sycode, f0404_sdanga, f0404_silto, f0404_schongto, f0404_sjokumak, f0404_simsakumak, f0404_sgungeo, f0404_jsayu, f0404_jycode, f0404_jdanga, f0404_jilto, "
            rSql = rSql & " f0404_jchongto, f0404_jjokumak, f0404_jungsankumak, f0404_bigo, f0404_shtoyak, f0404_jhtoyak, f0404_ssebusayu, f0404_jsebusayu, f0404_smdanga, f0404_sdrugmargin, "
            rSql = rSql & " f0404_sjdrugmargin, f0404_jmdanga, f0404_jidrugmargin, f0404_jjdrugmargin ) "
            rSql = rSql & " VALUES ( "
            ' Text values are escaped with MySqlHelper.EscapeString and wrapped in single quotes,
            ' while Dup goes in as a bare number.
            rSql = rSql & " '" & MySqlHelper.EscapeString(f0404_YYYY) & "', '" & MySqlHelper.EscapeString(f0404_MM) & "', '" & MySqlHelper.EscapeString(f0404_SSS) & "', '" & MySqlHelper.EscapeString(f0404_SSAYU2) & "', '" & MySqlHelper.EscapeString(f0404_SHSANGHO) & "', '" & MySqlHelper.EscapeString(f0404_SYEQUIPKD) & "', '" & MySqlHelper.EscapeString(f0404_SYEQUIPCD) & "', '" & MySqlHelper.EscapeString(f0404_SSUL) & "', '" & f0404_SEUIKYEQUIP & "', " & Dup & ", "
            ' The unquoted values here (SSayu, SGasan, SYCode, SIlTo, SChongTo) rely on the
            ' zero-filling above to be valid numbers.
            rSql = rSql & " '" & MySqlHelper.EscapeString(f0404_JUPSU_NO) & "', '" & MySqlHelper.EscapeString(f0404_MILLYUN) & "', '" & MySqlHelper.EscapeString(f0404_Hcode) & "', " & f0404_SSayu & ", " & f0404_SGasan & ", " & f0404_SYCode & ", " & f0404_SIlTo & ", " & f0404_SChongTo & ", '" & MySqlHelper.EscapeString(f0404_JSayu) & "', "
            rSql = rSql & " '" & MySqlHelper.EscapeString(f0404_JJaego) & "', '" & MySqlHelper.EscapeString(f0404_JYCode) & "', " & f0404_JDanga & ", " & f0404_JIlTo & ", " & f0404_JChongTo & ", " & f0404_JungSanKumak & ", " & f0404_JEAeYangAmt & ", '" & MySqlHelper.EscapeString(f0404_BIGO) & "', " & f0404_SDanga & ", "
            ' JILLYUN and JGubun are quoted, so their empty defaults in the older layouts go in as
            ' empty strings and leave the list intact.
            rSql = rSql & " " & f0404_JJokUmak & ", '" & MySqlHelper.EscapeString(f0404_JILLYUN) & "', '" & MySqlHelper.EscapeString(f0404_JGubun) & "', " & f0404_SJoKumak & ", " & f0404_SimSaKumak & ", " & f0404_SGunGeo & ", " & f0404_SSeBuSayu & ", " & f0404_JSeBuSayu & ","
            rSql = rSql & " " & f0404_JUngYongAmt & " ) "

            ' Runs once per accepted record with the finished statement text and no parameters, so
            ' each value must already be escaped or numeric by this point.
            Call My_EXECUTE(myCon, rSql, WSREC.DBDir)
        End If

    End Sub

End Class
