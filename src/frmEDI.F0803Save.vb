' Turns one fixed-width EDI text record into a row of the f0803 table. The record first yields
' four leading fields, and F080VersionCheck maps them to a layout version. The version picks which
' column positions to cut the rest of the record at. Amount fields that are not numeric are set to
' "0". The row is then written with a MySQL REPLACE INTO statement through My_EXECUTE on the
' form's shared connection myCon.
Imports FarPoint.Win.Spread.CellType
Imports cspModCommon.modCommon
Imports cspModCommon.modEDI
Imports cspModels.modelsEDI
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient

Partial Public Class frmEDI

    ''' <summary>
    ''' Parses LineRec into the f0803 fields using a version-dependent column layout and stores
    ''' them. It returns early without writing anything when no version is found for the record.
    ''' </summary>
    Private Sub F0803Save(ByVal LineRec As String)
        Dim vF0803_jchasu As String = ""   '자료구분
        Dim vF0803_tymd As String = ""     '전송년월일
        Dim vF0803_jupsuno As String = ""  '접수번호
        Dim vF0803_chilyun As String = ""
        Dim vF0803_yeonno As String = ""   '일련번호
        Dim vF0803_jilyun As String = ""   '업체부호
        Dim vF0803_milyun As String = ""
        Dim vF0803_suname As String = ""
        Dim vF0803_saupkiho As String = "" '사업자번호
        Dim vF0803_jungno As String = ""
        Dim vF0803_jongbl As String = ""
        Dim vF0803_whankumak As String = ""
        Dim vF0803_addkumak As String = ""
        Dim vF0803_chungkumak As String = ""
        Dim vF0803_bchung As String = ""
        Dim vF0803_simsakumak As String = ""
        Dim vF0803_bigo As String = ""     '비고
        Dim vF0803_piboname As String = ""         '피보험자성명
        ' These three start at "0" rather than "" because several layouts below never assign them,
        ' and the value then reaches the INSERT as is.
        Dim vF0803_gongsang As String = "0"
        Dim vF0803_bhbonminus As String = "0"
        Dim vF0803_whankumak2 As String = "0"
        Dim vVersion As String = ""
        Dim vJungsan As String = ""

        '자료구분(1~8) ~ 전송년월일(9~16) ~ 접수번호(17~23) ~ 지급청구계산서(24~26) ~ 공급자일련번호(27~36) ~ 업체부호(37~42) ~ 증빙서류(43~47) ~ 문 서 번호(48~67) ~ 피 보 험 자 명(68~87) ~ 사 업 자 번 호(88~98) ~ 가 입 자 명(99~118) ~
        '급 여 구 분(119~119) ~ 일 련 번 호(120~120) ~ 총   계(121~130) ~ 본인부담금(131~140) ~ 본인부담상한제환수금(141~150) ~ 비급여(151~160) ~
        '선별급여(161~170) ~ 선택진료료(171~180) ~ 제 증 명 료(181~190) ~ 비          고(191~1940)

        vF0803_jchasu = Trim(HLeft(LineRec, 8, False))
        ' Positions are 1-based and match the layout comment above. For example, HMid(LineRec, 9,
        ' 8) covers 전송년월일 at columns 9 to 16.
        vF0803_tymd = Trim(HMid(LineRec, 9, 8, False))
        vF0803_jupsuno = Trim(HMid(LineRec, 17, 7, False))
        vF0803_chilyun = Trim(HMid(LineRec, 24, 3, False))
        ' The version lookup is keyed only on 자료구분, 전송년월일, 접수번호 and the three characters at 24 to
        ' 26. That is why these four are cut before the version is known.
        vVersion = F080VersionCheck(vF0803_jchasu, vF0803_tymd, vF0803_jupsuno, vF0803_chilyun) '버전구분

        ' An empty version means no layout can be chosen, so the record is skipped and nothing is
        ' written to f0803.
        If Trim(vVersion) = "" Then
            Exit Sub
        End If

        ' The Select compares strings. A version that matches none of the Case values, such as
        ' "070", falls through with only the four key fields and the "0" defaults set, and that
        ' row is still written.
        Select Case Trim(vVersion)

            ' Uses a string comparison, so "095" lands here. This is the layout the header comment
            ' describes: 총계 at 121, two extra 10-wide amounts at 131 and 141, then 비고 at 191 for
            ' 1750 characters, ending at column 1940.
            Case Is >= "090"
                vF0803_tymd = Trim(HMid(LineRec, 9, 8, False))
                vF0803_jupsuno = Trim(HMid(LineRec, 17, 7, False))
                vF0803_chilyun = Trim(HMid(LineRec, 24, 3, False))
                vF0803_yeonno = Trim(HMid(LineRec, 27, 10, False))
                vF0803_jilyun = Trim(HMid(LineRec, 37, 6, False))
                vF0803_milyun = Trim(HMid(LineRec, 43, 5, False))
                vF0803_suname = Trim(HMid(LineRec, 48, 20, False))
                vF0803_piboname = Trim(HMid(LineRec, 68, 20, False))
                vF0803_saupkiho = Trim(HMid(LineRec, 88, 11, False))
                vF0803_jungno = Trim(HMid(LineRec, 99, 20, False))
                vF0803_jongbl = Trim(HMid(LineRec, 119, 1, False))
                vF0803_gongsang = Trim(HMid(LineRec, 120, 1, False))
                vF0803_whankumak = Trim(HMid(LineRec, 121, 10, False))
                ' Only this layout carries whankumak2. In every other layout it stays "0".
                vF0803_whankumak2 = Trim(HMid(LineRec, 131, 10, False))
                vF0803_bhbonminus = Trim(HMid(LineRec, 141, 10, False))
                vF0803_addkumak = Trim(HMid(LineRec, 151, 10, False))
                vF0803_chungkumak = Trim(HMid(LineRec, 161, 10, False))
                vF0803_bchung = Trim(HMid(LineRec, 171, 10, False))
                vF0803_simsakumak = Trim(HMid(LineRec, 181, 10, False))
                vF0803_bigo = Trim(HMid(LineRec, 191, 1750, False))

            ' These versions have one extra amount field compared with 066 to 082. Every later
            ' amount therefore starts 10 columns further right.
            Case "085", "088"
                vF0803_tymd = Trim(HMid(LineRec, 9, 8, False))
                vF0803_jupsuno = Trim(HMid(LineRec, 17, 7, False))
                vF0803_chilyun = Trim(HMid(LineRec, 24, 3, False))
                vF0803_yeonno = Trim(HMid(LineRec, 27, 10, False))
                vF0803_jilyun = Trim(HMid(LineRec, 37, 6, False))
                vF0803_milyun = Trim(HMid(LineRec, 43, 5, False))
                vF0803_suname = Trim(HMid(LineRec, 48, 20, False))
                vF0803_piboname = Trim(HMid(LineRec, 68, 20, False))
                vF0803_saupkiho = Trim(HMid(LineRec, 88, 11, False))
                vF0803_jungno = Trim(HMid(LineRec, 99, 20, False))
                vF0803_jongbl = Trim(HMid(LineRec, 119, 1, False))
                vF0803_gongsang = Trim(HMid(LineRec, 120, 1, False))
                vF0803_whankumak = Trim(HMid(LineRec, 121, 10, False))
                ' bhbonminus is read at 131 here, the position whankumak2 takes in the 090 and
                ' later layout.
                vF0803_bhbonminus = Trim(HMid(LineRec, 131, 10, False))
                vF0803_addkumak = Trim(HMid(LineRec, 141, 10, False))
                vF0803_chungkumak = Trim(HMid(LineRec, 151, 10, False))
                vF0803_bchung = Trim(HMid(LineRec, 161, 10, False))
                vF0803_simsakumak = Trim(HMid(LineRec, 171, 10, False))
                vF0803_bigo = Trim(HMid(LineRec, 181, 1750, False))
            ' There is no bhbonminus or whankumak2 field, so the five amounts run in 10-column
            ' steps from 121 and 비고 starts at 171.
            Case "066", "067", "068", "081", "082"
                vF0803_tymd = Trim(HMid(LineRec, 9, 8, False))
                vF0803_jupsuno = Trim(HMid(LineRec, 17, 7, False))
                vF0803_chilyun = Trim(HMid(LineRec, 24, 3, False))
                vF0803_yeonno = Trim(HMid(LineRec, 27, 10, False))
                vF0803_jilyun = Trim(HMid(LineRec, 37, 6, False))
                vF0803_milyun = Trim(HMid(LineRec, 43, 5, False))
                vF0803_suname = Trim(HMid(LineRec, 48, 20, False))
                vF0803_piboname = Trim(HMid(LineRec, 68, 20, False))
                vF0803_saupkiho = Trim(HMid(LineRec, 88, 11, False))
                vF0803_jungno = Trim(HMid(LineRec, 99, 20, False))
                vF0803_jongbl = Trim(HMid(LineRec, 119, 1, False))
                vF0803_gongsang = Trim(HMid(LineRec, 120, 1, False))
                vF0803_whankumak = Trim(HMid(LineRec, 121, 10, False))
                vF0803_addkumak = Trim(HMid(LineRec, 131, 10, False))
                vF0803_chungkumak = Trim(HMid(LineRec, 141, 10, False))
                vF0803_bchung = Trim(HMid(LineRec, 151, 10, False))
                vF0803_simsakumak = Trim(HMid(LineRec, 161, 10, False))
                vF0803_bigo = Trim(HMid(LineRec, 171, 1750, False))

            ' This layout has no one-character field at 120, so gongsang keeps its "0" default.
            ' Each field from whankumak onward starts one column earlier than in the 066 to 082
            ' layout.
            Case "065"
                vF0803_tymd = Trim(HMid(LineRec, 9, 8, False))
                vF0803_jupsuno = Trim(HMid(LineRec, 17, 7, False))
                vF0803_chilyun = Trim(HMid(LineRec, 24, 3, False))
                vF0803_yeonno = Trim(HMid(LineRec, 27, 10, False))
                vF0803_jilyun = Trim(HMid(LineRec, 37, 6, False))
                vF0803_milyun = Trim(HMid(LineRec, 43, 5, False))
                vF0803_suname = Trim(HMid(LineRec, 48, 20, False))
                vF0803_piboname = Trim(HMid(LineRec, 68, 20, False))
                vF0803_saupkiho = Trim(HMid(LineRec, 88, 11, False))
                vF0803_jungno = Trim(HMid(LineRec, 99, 20, False))
                vF0803_jongbl = Trim(HMid(LineRec, 119, 1, False))
                ' whankumak starts at 120, directly after jongbl at 119.
                vF0803_whankumak = Trim(HMid(LineRec, 120, 10, False))
                vF0803_addkumak = Trim(HMid(LineRec, 130, 10, False))
                vF0803_chungkumak = Trim(HMid(LineRec, 140, 10, False))
                vF0803_bchung = Trim(HMid(LineRec, 150, 10, False))
                vF0803_simsakumak = Trim(HMid(LineRec, 160, 10, False))
                vF0803_bigo = Trim(HMid(LineRec, 170, 1750, False))

            ' saupkiho is 8 characters wide here instead of 11. Everything after it shifts three
            ' columns left, so jungno starts at 96 instead of 99.
            Case "064"
                vF0803_tymd = Trim(HMid(LineRec, 9, 8, False))
                vF0803_jupsuno = Trim(HMid(LineRec, 17, 7, False))
                vF0803_chilyun = Trim(HMid(LineRec, 24, 3, False))
                vF0803_yeonno = Trim(HMid(LineRec, 27, 10, False))
                vF0803_jilyun = Trim(HMid(LineRec, 37, 6, False))
                vF0803_milyun = Trim(HMid(LineRec, 43, 5, False))
                vF0803_suname = Trim(HMid(LineRec, 48, 20, False))
                vF0803_piboname = Trim(HMid(LineRec, 68, 20, False))
                vF0803_saupkiho = Trim(HMid(LineRec, 88, 8, False))
                vF0803_jungno = Trim(HMid(LineRec, 96, 20, False))
                vF0803_jongbl = Trim(HMid(LineRec, 116, 1, False))
                vF0803_whankumak = Trim(HMid(LineRec, 117, 10, False))
                vF0803_addkumak = Trim(HMid(LineRec, 127, 10, False))
                vF0803_chungkumak = Trim(HMid(LineRec, 137, 10, False))
                vF0803_bchung = Trim(HMid(LineRec, 147, 10, False))
                vF0803_simsakumak = Trim(HMid(LineRec, 157, 10, False))
                vF0803_bigo = Trim(HMid(LineRec, 167, 1750, False))
            ' This is the oldest layout. It has no 피보험자성명 field, so saupkiho follows suname
            ' directly at column 68.
            Case "063"
                vF0803_tymd = Trim(HMid(LineRec, 9, 8, False))
                vF0803_jupsuno = Trim(HMid(LineRec, 17, 7, False))
                vF0803_chilyun = Trim(HMid(LineRec, 24, 3, False))
                vF0803_yeonno = Trim(HMid(LineRec, 27, 10, False))
                vF0803_jilyun = Trim(HMid(LineRec, 37, 6, False))
                vF0803_milyun = Trim(HMid(LineRec, 43, 5, False))
                vF0803_suname = Trim(HMid(LineRec, 48, 20, False))
                vF0803_saupkiho = Trim(HMid(LineRec, 68, 8, False))
                vF0803_jungno = Trim(HMid(LineRec, 76, 20, False))
                vF0803_jongbl = Trim(HMid(LineRec, 96, 1, False))
                vF0803_whankumak = Trim(HMid(LineRec, 97, 10, False))
                vF0803_addkumak = Trim(HMid(LineRec, 107, 10, False))
                vF0803_chungkumak = Trim(HMid(LineRec, 117, 10, False))
                vF0803_bchung = Trim(HMid(LineRec, 127, 10, False))
                vF0803_simsakumak = Trim(HMid(LineRec, 137, 10, False))
                vF0803_bigo = Trim(HMid(LineRec, 147, 1750, False))
                ' Set explicitly so the column is written as an empty string for this layout.
                vF0803_piboname = ""
        End Select


        ' The amount fields are placed into the SQL without quotes, so a blank or non-numeric
        ' field would leave a gap in the VALUES list. Each one falls back to "0"; for example, an
        ' all-space amount trims to "" and is replaced by "0".
        If Not IsNumeric(vF0803_whankumak) Then
            vF0803_whankumak = "0"
        End If
        If Not IsNumeric(vF0803_addkumak) Then
            vF0803_addkumak = "0"
        End If
        If Not IsNumeric(vF0803_chungkumak) Then
            vF0803_chungkumak = "0"
        End If
        If Not IsNumeric(vF0803_bchung) Then
            vF0803_bchung = "0"
        End If
        If Not IsNumeric(vF0803_simsakumak) Then
            vF0803_simsakumak = "0"
        End If
        If Not IsNumeric(vF0803_bhbonminus) Then
            vF0803_bhbonminus = "0"
        End If
        If Not IsNumeric(vF0803_whankumak2) Then
            vF0803_whankumak2 = "0"
        End If


        ' The remark text passes through GetStr before it is escaped and quoted below.
        vF0803_bigo = GetStr(vF0803_bigo, 0)

        ' If the new row clashes with an existing one on a primary or unique key of f0803, REPLACE
        ' INTO makes MySQL delete the old row and insert this one. Loading the same record again
        ' therefore replaces it rather than failing.
        vJungsan = " REPLACE INTO f0803 "
        vJungsan = vJungsan & " ( f0803_jchasu, f0803_tymd, f0803_jupsuno, f0803_chilyun, f0803_yeonno, f0803_jilyun, f0803_milyun, f0803_suname, f0803_saupkiho, f0803_jungno, f0803_jongbl, "
        vJungsan = vJungsan & " f0803_whankumak, f0803_addkumak, f0803_chungkumak, f0803_bchung, f0803_simsakumak, f0803_bigo, f0803_piboname, f0803_gongsang, f0803_bhbonminus, f0803_whankumak2 ) "
        vJungsan = vJungsan & " VALUES ( "
        ' Text fields are escaped with MySqlHelper.EscapeString and wrapped in single quotes. The
        ' column order here must match the column list built just above.
        vJungsan = vJungsan & " '" & MySqlHelper.EscapeString(vF0803_jchasu) & "', '" & MySqlHelper.EscapeString(vF0803_tymd) & "', '" & MySqlHelper.EscapeString(vF0803_jupsuno) & "', '" & MySqlHelper.EscapeString(vF0803_chilyun) & "', '" & MySqlHelper.EscapeString(vF0803_yeonno) & "', '" & MySqlHelper.EscapeString(vF0803_jilyun) & "', '" & MySqlHelper.EscapeString(vF0803_milyun) & "', '" & MySqlHelper.EscapeString(vF0803_suname) & "', '" & MySqlHelper.EscapeString(vF0803_saupkiho) & "', "
        ' The five amounts are added unquoted, relying on the numeric defaults set earlier.
        vJungsan = vJungsan & " '" & MySqlHelper.EscapeString(vF0803_jungno) & "', '" & MySqlHelper.EscapeString(vF0803_jongbl) & "', " & vF0803_whankumak & ", " & vF0803_addkumak & ", " & vF0803_chungkumak & ", " & vF0803_bchung & ", " & vF0803_simsakumak & ", '" & MySqlHelper.EscapeString(vF0803_bigo) & "', "
        ' gongsang is quoted as text, unlike bhbonminus and whankumak2, which are added unquoted
        ' as numbers.
        vJungsan = vJungsan & " '" & MySqlHelper.EscapeString(vF0803_piboname) & "', '" & MySqlHelper.EscapeString(vF0803_gongsang) & "', " & vF0803_bhbonminus & ", " & vF0803_whankumak2 & " ) "
        ' The statement runs on the form's shared connection myCon, with WSREC.DBDir as the third
        ' argument.
        Call My_EXECUTE(myCon, vJungsan, WSREC.DBDir) 'DataBase insert


    End Sub

End Class
