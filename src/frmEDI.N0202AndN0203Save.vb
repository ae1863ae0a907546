Imports cspModCommon

Partial Public Class frmEDI
    Inherits Form

    'F2 A0202	자보기관수령통보
    Private Sub N0202Save(ByVal LineRec As String)
        ' Stores one receipt notice line in n0202. The layout version is not on the line; it comes
        ' from the n0201 row for the same schasu, number and the three characters at 21-23.
        ' N0201Save must therefore have stored that header before this line is read.
        Dim sSql As String = ""
        Dim SaveVersion As String = ""
        Dim VersionChk As String = ""
        Dim VersionMsg As String = ""
        Dim sChasu As String = ""
        Dim acNumber As String = ""
        Dim mcNumber As String = ""
        Dim cIlyun As String = ""
        Dim milyun As String = ""
        Dim acceptNo As String = ""
        Dim suName As String = ""
        Dim jtype As String = ""
        Dim Chojin As String = ""
        Dim jaeJin As String = ""
        Dim cDrugMargin As String = ""
        Dim cChongKumak As String = ""
        Dim cBonKumak As String = ""
        Dim cChungkumak As String = ""
        Dim jy As String = ""
        Dim sSutakKumak As String = ""
        Dim sDrugMargin As String = ""
        Dim sChongKumak As String = ""
        Dim sBonKumak As String = ""
        Dim sChungkumak As String = ""
        Dim sImsakumak As String = ""
        Dim cHaesu As String = ""
        Dim cSimHaesu As String = ""
        Dim jHaesu As String = ""
        Dim jSimHaesu As String = ""
        Dim Kigan As String = ""
        Dim ilsu As String = ""
        Dim chasu As String = ""
        Dim Ymd As String = ""
        Dim sBuseo As String = ""
        Dim skCode As String = ""
        Dim Vouchno As String = ""
        Dim sRefNo As String = ""
        Dim Bigo As String = ""

        ' These three fields (positions 1-8, 9-15 and 21-23) are read before the version is known,
        ' because they are what the version lookup uses. They sit at the same positions in every
        ' layout.
        sChasu = Trim(HLeft(LineRec, 8, False))
        acNumber = Trim(HMid(LineRec, 9, 7, False))
        ' The three characters at 21-23 are matched against n0201_cilyun in the lookup below. The
        ' same lookup fills SaveVersion with that row's jabokiho and VersionMsg with its
        ' yoyangkiho. SaveVersion is the value later written to n0202_jabokiho, and VersionMsg is
        ' not read again.
        mcNumber = Trim(HMid(LineRec, 21, 3, False))

        '해당 차수 양식버전 구하기
        VersionChk = N020VersionCheck(sChasu, acNumber, mcNumber, SaveVersion, VersionMsg)

        ' Every numeric field starts as "0", so a field a layout never reads is still written as 0
        ' and not left blank.
        cDrugMargin = 0
        cChongKumak = 0
        cBonKumak = 0
        cChungkumak = 0
        jy = 0
        sSutakKumak = 0
        sChongKumak = 0
        sBonKumak = 0
        sChungkumak = 0
        sImsakumak = 0
        jaeJin = 0
        cHaesu = 0
        cSimHaesu = 0
        jHaesu = 0
        jSimHaesu = 0
        Kigan = 0
        ilsu = 0
        chasu = 0
        Ymd = 0

        ' These are string comparisons, so "030" and any later version take the 020 layout, and so
        ' would a value like "10", because "1" sorts after "0". Any version other than "010" or
        ' "020" and above leaves without writing a row.
        Select Case Trim(VersionChk)
            Case Is >= "020"
                ' Both layouts read the fields from 16 to 345 at the same offsets and skip the
                ' gaps 89-99, 162-211 and 253-302. Only the tail after 345 differs.
                cIlyun = Trim(HMid(LineRec, 16, 5, False))
                milyun = Trim(HMid(LineRec, 24, 10, False))
                acceptNo = Trim(HMid(LineRec, 34, 5, False))
                suName = Trim(HMid(LineRec, 39, 30, False))
                jtype = Trim(HMid(LineRec, 69, 20, False))
                Chojin = Trim(HMid(LineRec, 100, 2, False))
                cDrugMargin = Trim(HMid(LineRec, 102, 10, False))
                cChongKumak = Trim(HMid(LineRec, 112, 10, False))
                cBonKumak = Trim(HMid(LineRec, 122, 10, False))
                cChungkumak = Trim(HMid(LineRec, 132, 10, False))
                jy = Trim(HMid(LineRec, 142, 10, False))
                sSutakKumak = Trim(HMid(LineRec, 152, 10, False))
                sDrugMargin = Trim(HMid(LineRec, 212, 1, False))
                sChongKumak = Trim(HMid(LineRec, 213, 10, False))
                sBonKumak = Trim(HMid(LineRec, 223, 10, False))
                sChungkumak = Trim(HMid(LineRec, 233, 10, False))
                sImsakumak = Trim(HMid(LineRec, 243, 10, False))
                cHaesu = Trim(HMid(LineRec, 303, 10, False))
                cSimHaesu = Trim(HMid(LineRec, 313, 2, False))
                jHaesu = Trim(HMid(LineRec, 315, 2, False))
                jSimHaesu = Trim(HMid(LineRec, 317, 2, False))
                Kigan = Trim(HMid(LineRec, 319, 2, False))
                ilsu = Trim(HMid(LineRec, 321, 3, False))
                chasu = Trim(HMid(LineRec, 324, 3, False))
                Ymd = Trim(HMid(LineRec, 327, 3, False))
                sBuseo = Trim(HMid(LineRec, 330, 8, False))
                skCode = Trim(HMid(LineRec, 338, 2, False))
                Vouchno = Trim(HMid(LineRec, 340, 6, False))
                ' Only the 020 layout carries the version and reference number at 346-364, which
                ' pushes the remarks from 346 to 365. The 010 branch reads neither value.
                SaveVersion = Trim(HMid(LineRec, 346, 2, False))
                ' In the 010 layout SaveVersion keeps the jabokiho taken from n0201, while here it
                ' is replaced by the two characters at 346-347. The stored jabokiho therefore
                ' comes from a different source in each layout.
                sRefNo = Trim(HMid(LineRec, 348, 17, False))
                Bigo = GetStr(Trim(HMid(LineRec, 365, 1750, False)), 0)
            ' The 010 layout stops before the version and reference fields, so sRefNo stays empty
            ' and the remarks start at 346.
            Case "010"
                cIlyun = Trim(HMid(LineRec, 16, 5, False))
                milyun = Trim(HMid(LineRec, 24, 10, False))
                acceptNo = Trim(HMid(LineRec, 34, 5, False))
                suName = Trim(HMid(LineRec, 39, 30, False))
                jtype = Trim(HMid(LineRec, 69, 20, False))
                Chojin = Trim(HMid(LineRec, 100, 2, False))
                cDrugMargin = Trim(HMid(LineRec, 102, 10, False))
                cChongKumak = Trim(HMid(LineRec, 112, 10, False))
                cBonKumak = Trim(HMid(LineRec, 122, 10, False))
                cChungkumak = Trim(HMid(LineRec, 132, 10, False))
                jy = Trim(HMid(LineRec, 142, 10, False))
                sSutakKumak = Trim(HMid(LineRec, 152, 10, False))
                sDrugMargin = Trim(HMid(LineRec, 212, 1, False))
                sChongKumak = Trim(HMid(LineRec, 213, 10, False))
                sBonKumak = Trim(HMid(LineRec, 223, 10, False))
                sChungkumak = Trim(HMid(LineRec, 233, 10, False))
                sImsakumak = Trim(HMid(LineRec, 243, 10, False))
                cHaesu = Trim(HMid(LineRec, 303, 10, False))
                cSimHaesu = Trim(HMid(LineRec, 313, 2, False))
                jHaesu = Trim(HMid(LineRec, 315, 2, False))
                jSimHaesu = Trim(HMid(LineRec, 317, 2, False))
                Kigan = Trim(HMid(LineRec, 319, 2, False))
                ilsu = Trim(HMid(LineRec, 321, 3, False))
                chasu = Trim(HMid(LineRec, 324, 3, False))
                Ymd = Trim(HMid(LineRec, 327, 3, False))
                sBuseo = Trim(HMid(LineRec, 330, 8, False))
                skCode = Trim(HMid(LineRec, 338, 2, False))
                Vouchno = Trim(HMid(LineRec, 340, 6, False))
                Bigo = GetStr(Trim(HMid(LineRec, 346, 1750, False)), 0)
            Case Else
                Exit Sub
        End Select

        '수진금액
        If IsNumeric(cDrugMargin) Then
            ' Each amount is converted with CDec, and its text form goes unquoted into the SQL.
            ' "0000012500" becomes 12500, while a blank or space-filled field becomes 0, so the
            ' statement never has an empty slot between commas.
            cDrugMargin = CDec(cDrugMargin)
        Else
            cDrugMargin = 0
        End If

        If IsNumeric(cChongKumak) Then
            cChongKumak = CDec(cChongKumak)
        Else
            cChongKumak = 0
        End If

        If IsNumeric(cBonKumak) Then
            cBonKumak = CDec(cBonKumak)
        Else
            cBonKumak = 0
        End If

        If IsNumeric(cChungkumak) Then
            cChungkumak = CDec(cChungkumak)
        Else
            cChungkumak = 0
        End If

        If IsNumeric(jy) Then
            jy = CDec(jy)
        Else
            jy = 0
        End If

        '수납금액
        If IsNumeric(sSutakKumak) Then
            sSutakKumak = CDec(sSutakKumak)
        Else
            sSutakKumak = 0
        End If

        If IsNumeric(sChongKumak) Then
            sChongKumak = CDec(sChongKumak)
        Else
            sChongKumak = 0
        End If

        If IsNumeric(sBonKumak) Then
            sBonKumak = CDec(sBonKumak)
        Else
            sBonKumak = 0
        End If

        If IsNumeric(sChungkumak) Then
            sChungkumak = CDec(sChungkumak)
        Else
            sChungkumak = 0
        End If

        If IsNumeric(sImsakumak) Then
            sImsakumak = CDec(sImsakumak)
        Else
            sImsakumak = 0
        End If

        ' jaeJin is never read from the line in either layout, so this check always leaves it at
        ' 0.
        If IsNumeric(jaeJin) Then
            jaeJin = CDec(jaeJin)
        Else
            jaeJin = 0
        End If

        '그외금액
        If IsNumeric(cHaesu) Then
            cHaesu = CDec(cHaesu)
        Else
            cHaesu = 0
        End If

        If IsNumeric(cSimHaesu) Then
            cSimHaesu = CDec(cSimHaesu)
        Else
            cSimHaesu = 0
        End If

        If IsNumeric(jHaesu) Then
            jHaesu = CDec(jHaesu)
        Else
            jHaesu = 0
        End If

        If IsNumeric(jSimHaesu) Then
            jSimHaesu = CDec(jSimHaesu)
        Else
            jSimHaesu = 0
        End If

        If IsNumeric(Kigan) Then
            Kigan = CDec(Kigan)
        Else
            Kigan = 0
        End If

        If IsNumeric(ilsu) Then
            ilsu = CDec(ilsu)
        Else
            ilsu = 0
        End If

        If IsNumeric(chasu) Then
            chasu = CDec(chasu)
        Else
            chasu = 0
        End If

        If IsNumeric(Ymd) Then
            Ymd = CDec(Ymd)
        Else
            Ymd = 0
        End If

        ' REPLACE INTO overwrites a row that collides on a unique key instead of failing, so
        ' reading the same file again updates rows rather than duplicating them.
        sSql = " REPLACE INTO n0202 "
        ' The 35 columns listed here are filled by position from the 35 values below. A column
        ' added, removed or moved must be matched in the value list at the same place.
        sSql = sSql & " ( n0202_jabokiho, n0202_schasu, n0202_acnumber, n0202_mcnumber, n0202_cilyun, n0202_chungguno, n0202_milyun, n0202_acceptno, n0202_suname, n0202_jtype, n0202_chojin, "
        sSql = sSql & " n0202_jaejin, n0202_cdrugmargin, n0202_cchongkumak, n0202_cbonkumak, n0202_cchungkumak, n0202_jy, n0202_ssutakkumak, n0202_sdrugmargin, n0202_schongkumak, "
        sSql = sSql & " n0202_sbonkumak, n0202_schungkumak, n0202_simsakumak, n0202_chohaesu, n0202_chosimhaesu, n0202_jaehaesu, n0202_jaesimhaesu, n0202_kigan, n0202_ilsu, n0202_chaesu, "
        sSql = sSql & " n0202_ymd, n0202_sbuseo, n0202_skcode, n0202_vouchno, n0202_bigo )  "
        sSql = sSql & " VALUES ( "
        ' Text fields are passed through SqlStr and quoted, while the converted amounts are
        ' written bare.
        sSql = sSql & " '" & SqlStr(SaveVersion) & "', '" & SqlStr(sChasu) & "', '" & SqlStr(acNumber) & "', '" & SqlStr(cIlyun) & "', '" & SqlStr(mcNumber) & "', '" & SqlStr(milyun) & "', '" & SqlStr(acceptNo) & "', '" & SqlStr(suName) & "', "
        sSql = sSql & " '" & SqlStr(jtype) & "', '" & SqlStr(Chojin) & "', " & cDrugMargin & ", " & cChongKumak & ", " & cBonKumak & ", " & cChungkumak & ", " & jy & ", " & sSutakKumak & ", '" & SqlStr(sDrugMargin) & "', "
        sSql = sSql & " " & sChongKumak & ", " & sBonKumak & ", " & sChungkumak & ", " & sImsakumak & ", " & jaeJin & ", " & cHaesu & ", " & cSimHaesu & ", " & jHaesu & ", "
        sSql = sSql & " " & jSimHaesu & ", " & Kigan & ", " & ilsu & ", " & chasu & ", " & Ymd & ", '" & SqlStr(sBuseo) & "', '" & SqlStr(skCode) & "', '" & SqlStr(Vouchno) & "', '" & SqlStr(sRefNo) & "', '" & SqlStr(Bigo) & "' ) "

        Call My_EXECUTE(myCon, sSql, WSREC.DBDir)

    End Sub

    'F2 A0202	자보심사결과
    Private Sub N0203Save(ByVal LineRec As String, ByRef Dup As Long, ByRef svKey As String)
        ' Stores one review result line in n0203. Dup and svKey are ByRef, so their values carry
        ' from one call to the next only through the caller's variables, and the caller must pass
        ' the same pair for every line of a file. The version comes from n0201 as in N0202Save,
        ' and jaboKey receives that row's jabokiho.
        Dim sSql As String = ""
        Dim VersionChk As String = ""
        Dim jaboKey As String = ""
        Dim sChasu As String = ""
        Dim acNumber As String = ""
        Dim mcNumber As String = ""
        Dim cIlyun As String = ""
        Dim milyun As String = ""
        Dim lineno As String = ""
        Dim dupNo As String = ""
        Dim danga As String = ""
        Dim Ilto As String = ""
        Dim chongTo As String = ""
        Dim htoyak As String = ""
        Dim mDanga As String = ""
        Dim jdrugMargin As String = ""
        Dim sayu As String = ""
        Dim ssayu As String = ""
        Dim bsayu As String = ""
        Dim jokumak As String = ""
        Dim sKumak As String = ""
        Dim Bigo As String = ""

        Dim mKey As String = ""


        ' The first 23 characters follow the same layout as in N0202Save, so a result line finds
        ' the same n0201 row as the receipt lines with the same schasu, number and characters at
        ' 21-23.
        sChasu = Trim(HLeft(LineRec, 8, False))
        acNumber = Trim(HMid(LineRec, 9, 7, False))
        mcNumber = Trim(HMid(LineRec, 21, 3, False))

        '해당 차수 양식버전 구하기
        VersionChk = N020VersionCheck(sChasu, acNumber, mcNumber, jaboKey, "")

        Ilto = 0
        chongTo = 0
        htoyak = 0
        mDanga = 0
        jdrugMargin = 0
        sayu = 0
        sKumak = 0

        ' This is also a string comparison: only versions sorting at or after "010" are stored,
        ' and anything earlier is dropped without a row.
        If Trim(VersionChk) >= "010" Then
            ' All offsets are fixed for every accepted version. The version only decides where
            ' jaboKey comes from.
            cIlyun = Trim(HMid(LineRec, 16, 5, False))
            milyun = Trim(HMid(LineRec, 24, 10, False))
            lineno = Trim(HMid(LineRec, 34, 5, False))
            dupNo = Trim(HMid(LineRec, 39, 4, False))
            danga = Trim(HMid(LineRec, 43, 9, False))
            Ilto = Trim(HMid(LineRec, 52, 10, False))
            chongTo = Trim(HMid(LineRec, 62, 7, False))
            htoyak = Trim(HMid(LineRec, 69, 3, False))
            mDanga = Trim(HMid(LineRec, 72, 9, False))
            jdrugMargin = Trim(HMid(LineRec, 81, 10, False))
            sayu = Trim(HMid(LineRec, 91, 10, False))
            ssayu = Trim(HMid(LineRec, 101, 2, False))
            bsayu = Trim(HMid(LineRec, 103, 2, False))
            jokumak = Trim(HMid(LineRec, 105, 2, False))
            sKumak = Trim(HMid(LineRec, 107, 8, False))
            ' The remarks may run to 1750 characters. They take GetStr with a second argument of
            ' 0, as in N0202Save, and still pass through SqlStr when written.
            Bigo = GetStr(Trim(HMid(LineRec, 115, 1750, False)), 0)

            ' For 020 the key comes from the receipt row stored earlier in n0202, so receipt
            ' notices must be saved before their results. With no match the key becomes empty.
            If Trim(VersionChk) = "020" Then
                jaboKey = N020JaboKihoSeek(sChasu, acNumber, mcNumber, lineno)
            End If

            '일투약 , 총투약, 총약제비 - 소숫점 포함  수정
            If IsNumeric(Ilto) Then
                ' SosuGaesan gets a digit-count pair for each field: 8 and 2 for Ilto, 5 and 2 for
                ' chongTo, 5 and 4 for mDanga. It is called only on a value that passed IsNumeric.
                Ilto = SosuGaesan(Ilto, 8, 2)
            End If

            If IsNumeric(chongTo) Then
                chongTo = SosuGaesan(chongTo, 5, 2)
            End If

            If IsNumeric(mDanga) Then
                mDanga = SosuGaesan(mDanga, 5, 4)
            End If

            ' This second pass runs on every field, whether or not SosuGaesan touched it. A result
            ' that is not numeric, or a blank htoyak, jdrugMargin, sayu or sKumak, is stored as 0.
            If IsNumeric(Ilto) Then
                Ilto = CDec(Ilto)
            Else
                Ilto = 0
            End If

            If IsNumeric(chongTo) Then
                chongTo = CDec(chongTo)
            Else
                chongTo = 0
            End If

            If IsNumeric(htoyak) Then
                htoyak = CDec(htoyak)
            Else
                htoyak = 0
            End If

            If IsNumeric(mDanga) Then
                mDanga = CDec(mDanga)
            Else
                mDanga = 0
            End If

            If IsNumeric(jdrugMargin) Then
                jdrugMargin = CDec(jdrugMargin)
            Else
                jdrugMargin = 0
            End If

            If IsNumeric(sayu) Then
                sayu = CDec(sayu)
            Else
                sayu = 0
            End If

            If IsNumeric(sKumak) Then
                sKumak = CDec(sKumak)
            Else
                sKumak = 0
            End If

            ' The key joins the fields without separators, so each part keeps its fixed-width
            ' trimmed value.
            mKey = jaboKey & sChasu & acNumber & mcNumber & milyun & lineno & dupNo

            ' The counter restarts for each new combination of key fields. Consecutive lines with
            ' the same key get Dup 1, 2, 3 and so on.
            If Trim(svKey) <> Trim(mKey) Then
                ' Only the last key is remembered, so a key that comes back after a different one
                ' starts again at 1 rather than continuing its old count. Both sides are trimmed,
                ' so surrounding spaces alone never start a new group.
                Dup = 0
                svKey = mKey
            End If

            ' The increment comes after the reset, so the first line of a group gets Dup 1 and
            ' never 0. That is the value the test below looks for.
            Dup = Dup + 1

            ' Only the first line of a key group updates the receipt management data, so repeated
            ' lines do not apply the same amount twice.
            If Dup = 1 Then
                '자보수납관리에 심사년월, 심평원지급액, 심평원 코드 SET
                Call jaboSayuReSave(milyun, acNumber, lineno, jokumak, "07")
            End If

            ' The 21 columns here are filled by position from the 21 values below. Dup and the
            ' converted amounts are written bare, and every text field is quoted after SqlStr.
            sSql = " REPLACE INTO n0203 "
            sSql = sSql & " ( n0203_jabokiho, n0203_schasu, n0203_acnumber, n0203_mcnumber, n0203_cilyun, n0203_chungguno, n0203_milyun, n0203_lineno, n0203_dup, n0203_ycode, n0203_danga, "
            sSql = sSql & " n0203_ilto, n0203_chongto, n0203_htoyak, n0203_mdanga, n0203_jdrugmargin, n0203_sayu, n0203_ssayu, n0203_bsayu, n0203_jokumak, n0203_bigo )  "
            sSql = sSql & " VALUES ( "
            sSql = sSql & " '" & SqlStr(jaboKey) & "', '" & SqlStr(sChasu) & "', '" & SqlStr(acNumber) & "', '" & SqlStr(cIlyun) & "', '" & SqlStr(mcNumber) & "', '" & SqlStr(milyun) & "', '" & SqlStr(lineno) & "', '" & SqlStr(dupNo) & "', "
            sSql = sSql & " " & Dup & ", '" & SqlStr(danga) & "', " & Ilto & ", " & chongTo & ", " & htoyak & ", " & mDanga & ", " & jdrugMargin & ", " & sayu & ", '" & SqlStr(ssayu) & "', '" & SqlStr(bsayu) & "', "
            sSql = sSql & " '" & SqlStr(jokumak) & "',  " & sKumak & ", '" & SqlStr(Bigo) & "' ) "

            Call My_EXECUTE(myCon, sSql, WSREC.DBDir)

        End If

    End Sub

    ''' <summary>
    ''' Returns the jabokiho value of the first matching n0202 row, trimmed, or an empty string when
    ''' no row matches. If several rows match, only the first is used.
    ''' </summary>
    Private Function N020JaboKihoSeek(ByVal sChasu As String, acNumber As String, cIlyun As String, mIlyun As String) As String
        Dim sSql As String

        ' Assigning to the function name sets the result, so the early Exit Function on no rows
        ' returns this empty value.
        N020JaboKihoSeek = ""

        sSql = " SELECT * FROM n0202 "
        ' The four arguments are matched to schasu, acnumber, cilyun and milyun in that order.
        ' N0203Save passes its characters at 21-23 as cilyun and its lineno as milyun.
        sSql = sSql & " WHERE n0202_schasu = '" & SqlStr(sChasu) & "' "
        sSql = sSql & " AND n0202_acnumber = '" & SqlStr(acNumber) & "' "
        sSql = sSql & " AND n0202_cilyun = '" & SqlStr(cIlyun) & "' "
        sSql = sSql & " AND n0202_milyun = '" & SqlStr(mIlyun) & "' "

        Dim aTable As DataTable = My_SELECT(myCon, sSql, "")

        If aTable.Rows.Count = 0 Then
            aTable = Nothing
            Exit Function
        Else
            N020JaboKihoSeek = Trim(aTable.Rows(0).Item("n0202_jabokiho"))
        End If
    End Function

End Class
