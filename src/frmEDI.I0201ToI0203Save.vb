Imports cspModCommon.modCommon
Imports cspModCommon.modCommonUtil
Imports cspPublic.Comput

Imports Newtonsoft.Json
Imports cspModels.Models
Imports cspModCommon

Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parses one I0201 line and writes it to table i0201. The first three characters give the
    ''' layout version, and only a "070" line has its fields read; for any other version only
    ''' Version is assigned before the receipt-number check. The version saved here is what
    ''' I020VersionSeek later reads back to decide how the I0202 and I0203 lines for the same
    ''' receipt are parsed, so an I0201 line has to be saved before those lines.
    ''' </summary>
    Private Sub I0201Save(ByVal FileLine As String)
        Dim udtI0201 As modEDIResult.I0201
        Dim mSql As String

        udtI0201 = New modEDIResult.I0201
        udtI0201.Version = modCommon.HLeft(FileLine, 3)
        Select Case Trim(udtI0201.Version)
            Case "070"
                ' The receipt number is characters 9 to 15 of the 15-character field that starts
                ' at position 4, which is line positions 12 to 18. For example, a field of
                ' "ABCD12340000456" gives "0000456".
                udtI0201.JupsuNO = Mid(modCommon.HMid(FileLine, 4, 15), 9, 7)
                udtI0201.sChasu = modCommon.HMid(FileLine, 19, 1)
                udtI0201.SeosikNO = modCommon.HMid(FileLine, 20, 4)
                udtI0201.Yoyangkiho = modCommon.HMid(FileLine, 24, 7)
                udtI0201.Daepyo = modCommon.HMid(FileLine, 31, 20)
                udtI0201.sjGubun = modCommon.HMid(FileLine, 51, 1)
                udtI0201.sendNO = modCommon.HMid(FileLine, 52, 20)
                udtI0201.ChungguNO = modCommon.HMid(FileLine, 72, 10)
                udtI0201.Jupymd = modCommon.HMid(FileLine, 82, 8)
                udtI0201.Tongjiymd = modCommon.HMid(FileLine, 90, 8)
                udtI0201.Payymd = modCommon.HMid(FileLine, 98, 8)
                udtI0201.soTax = modCommon.HMid(FileLine, 106, 12)
                udtI0201.juminTax = modCommon.HMid(FileLine, 118, 12)
                udtI0201.gongjeTax = modCommon.HMid(FileLine, 130, 12)
                ' The bank number fills positions 142 to 158, and the 11-character bank code that
                ' follows it runs from 159 to 169.
                udtI0201.BankNO = modCommon.HMid(FileLine, 142, 17)
                udtI0201.bankCode = modCommon.HMid(FileLine, 159, 11)
                ' Position 170 is not read, and neither are 189, 208, 227 and 246. Each
                ' count-and-amount pair is 6 + 12 characters, but each pair starts 19 positions
                ' after the previous one: 171, 190, 209, 228 and 247.
                udtI0201.Gunsu1 = modCommon.HMid(FileLine, 171, 6)
                udtI0201.Kumak1 = modCommon.HMid(FileLine, 177, 12)
                udtI0201.Gunsu2 = modCommon.HMid(FileLine, 190, 6)
                udtI0201.Kumak2 = modCommon.HMid(FileLine, 196, 12)
                udtI0201.Gunsu3 = modCommon.HMid(FileLine, 209, 6)
                udtI0201.Kumak3 = modCommon.HMid(FileLine, 215, 12)
                udtI0201.Gunsu4 = modCommon.HMid(FileLine, 228, 6)
                udtI0201.Kumak4 = modCommon.HMid(FileLine, 234, 12)
                udtI0201.Gunsu5 = modCommon.HMid(FileLine, 247, 6)
                udtI0201.Kumak5 = modCommon.HMid(FileLine, 253, 12)
                ' The four amounts from pKumak to jKumak follow Kumak5 (253 to 264) with no gap.
                ' They are contiguous 12-character fields ending at position 312.
                udtI0201.pKumak = modCommon.HMid(FileLine, 265, 12)
                udtI0201.sKumak = modCommon.HMid(FileLine, 277, 12)
                udtI0201.gKumak = modCommon.HMid(FileLine, 289, 12)
                udtI0201.jKumak = modCommon.HMid(FileLine, 301, 12)
                ' Bigo takes positions 313 to 662, and Chamgo starts right after it at 663 for 500
                ' characters. Both pass through GetStr.
                udtI0201.Bigo = modCommon.GetStr(modCommon.HMid(FileLine, 313, 350))
                udtI0201.Chamgo = modCommon.GetStr(modCommon.HMid(FileLine, 663, 500))

                ' Each tax, count and amount goes through the same rule. Numeric text is converted
                ' with CDec, so "000000012345" becomes 12345, and anything non-numeric, blank
                ' included, becomes 0. These values are written unquoted into the SQL, so an empty
                ' one would leave a gap in the VALUES list.
                If IsNumeric(udtI0201.soTax) Then
                    udtI0201.soTax = CDec(udtI0201.soTax)
                Else
                    udtI0201.soTax = 0
                End If

                If IsNumeric(udtI0201.juminTax) Then
                    udtI0201.juminTax = CDec(udtI0201.juminTax)
                Else
                    udtI0201.juminTax = 0
                End If

                If IsNumeric(udtI0201.gongjeTax) Then
                    udtI0201.gongjeTax = CDec(udtI0201.gongjeTax)
                Else
                    udtI0201.gongjeTax = 0
                End If

                If IsNumeric(udtI0201.Gunsu1) Then
                    udtI0201.Gunsu1 = CDec(udtI0201.Gunsu1)
                Else
                    udtI0201.Gunsu1 = 0
                End If

                If IsNumeric(udtI0201.Gunsu2) Then
                    udtI0201.Gunsu2 = CDec(udtI0201.Gunsu2)
                Else
                    udtI0201.Gunsu2 = 0
                End If

                If IsNumeric(udtI0201.Gunsu3) Then
                    udtI0201.Gunsu3 = CDec(udtI0201.Gunsu3)
                Else
                    udtI0201.Gunsu3 = 0
                End If

                If IsNumeric(udtI0201.Gunsu4) Then
                    udtI0201.Gunsu4 = CDec(udtI0201.Gunsu4)
                Else
                    udtI0201.Gunsu4 = 0
                End If

                If IsNumeric(udtI0201.Gunsu5) Then
                    udtI0201.Gunsu5 = CDec(udtI0201.Gunsu5)
                Else
                    udtI0201.Gunsu5 = 0
                End If

                If IsNumeric(udtI0201.Kumak1) Then
                    udtI0201.Kumak1 = CDec(udtI0201.Kumak1)
                Else
                    udtI0201.Kumak1 = 0
                End If

                If IsNumeric(udtI0201.Kumak2) Then
                    udtI0201.Kumak2 = CDec(udtI0201.Kumak2)
                Else
                    udtI0201.Kumak2 = 0
                End If

                If IsNumeric(udtI0201.Kumak3) Then
                    udtI0201.Kumak3 = CDec(udtI0201.Kumak3)
                Else
                    udtI0201.Kumak3 = 0
                End If

                If IsNumeric(udtI0201.Kumak4) Then
                    udtI0201.Kumak4 = CDec(udtI0201.Kumak4)
                Else
                    udtI0201.Kumak4 = 0
                End If

                If IsNumeric(udtI0201.Kumak5) Then
                    udtI0201.Kumak5 = CDec(udtI0201.Kumak5)
                Else
                    udtI0201.Kumak5 = 0
                End If

                If IsNumeric(udtI0201.pKumak) Then
                    udtI0201.pKumak = CDec(udtI0201.pKumak)
                Else
                    udtI0201.pKumak = 0
                End If

                If IsNumeric(udtI0201.sKumak) Then
                    udtI0201.sKumak = CDec(udtI0201.sKumak)
                Else
                    udtI0201.sKumak = 0
                End If

                If IsNumeric(udtI0201.gKumak) Then
                    udtI0201.gKumak = CDec(udtI0201.gKumak)
                Else
                    udtI0201.gKumak = 0
                End If

                If IsNumeric(udtI0201.jKumak) Then
                    udtI0201.jKumak = CDec(udtI0201.jKumak)
                Else
                    udtI0201.jKumak = 0
                End If

        End Select

        ' A line whose receipt number is blank is not saved. ChasuRead receives the receipt
        ' number, an empty string as its second argument, and the record's Saup, Weibgu and Chasu
        ' fields. Those three fields are then written as the last three columns of the row.
        If Trim(udtI0201.JupsuNO) <> "" Then
            Call ChasuRead(udtI0201.JupsuNO, "", udtI0201.Saup, udtI0201.Weibgu, udtI0201.Chasu)
            ' The named list has 36 columns, and the VALUES below must keep exactly this order.
            ' Text fields are quoted, while the taxes, counts and amounts go in unquoted.
            mSql = " REPLACE INTO i0201 "
            mSql = mSql & " ( i0201_version, i0201_jupsuno, i0201_schasu, i0201_seosikno, i0201_yoyangkiho, i0201_daepyo, i0201_sjgubun, i0201_sendno, i0201_chungguno, i0201_jupymd, "
            mSql = mSql & " i0201_tongjiymd, i0201_payymd, i0201_sotax, i0201_jumintax, i0201_gongjetax, i0201_bankno, i0201_bankcode, i0201_1gunsu, i0201_1kumak, i0201_2gunsu, "
            mSql = mSql & " i0201_2kumak, i0201_3gunsu, i0201_3kumak, i0201_4gunsu, i0201_4kumak, i0201_5gunsu, i0201_5kumak, i0201_pkumak, i0201_skumak, i0201_gkumak, i0201_jkumak, "
            mSql = mSql & " i0201_bigo, i0201_chamgo, i0201_saup, i0201_weibgu, i0201_chasu ) "
            mSql = mSql & " VALUES ("
            mSql = mSql & " '" & SqlText(udtI0201.Version) & "', '" & SqlText(udtI0201.JupsuNO) & "', '" & SqlText(udtI0201.sChasu) & "', '" & SqlText(udtI0201.SeosikNO) & "', '" & SqlText(udtI0201.Yoyangkiho) & "', '" & SqlText(udtI0201.Daepyo) & "', '" & SqlText(udtI0201.sjGubun) & "', "
            mSql = mSql & " '" & SqlText(udtI0201.sendNO) & "', '" & SqlText(udtI0201.ChungguNO) & "', '" & SqlText(udtI0201.Jupymd) & "', '" & SqlText(udtI0201.Tongjiymd) & "', '" & SqlText(udtI0201.Payymd) & "', " & udtI0201.soTax & ", " & udtI0201.juminTax & ", "
            mSql = mSql & " " & udtI0201.gongjeTax & ", '" & SqlText(udtI0201.BankNO) & "', '" & SqlText(udtI0201.bankCode) & "', " & udtI0201.Gunsu1 & ", " & udtI0201.Kumak1 & ", " & udtI0201.Gunsu2 & ", " & udtI0201.Kumak2 & ", "
            mSql = mSql & " " & udtI0201.Gunsu3 & ", " & udtI0201.Kumak3 & ", " & udtI0201.Gunsu4 & ", " & udtI0201.Kumak4 & ", " & udtI0201.Gunsu5 & ", " & udtI0201.Kumak5 & ", " & udtI0201.pKumak & ", " & udtI0201.sKumak & ", " & udtI0201.gKumak & ", "
            mSql = mSql & " " & udtI0201.jKumak & ", '" & udtI0201.Bigo & "', '" & udtI0201.Chamgo & "', '" & SqlText(udtI0201.Saup) & "', '" & SqlText(udtI0201.Weibgu) & "', '" & SqlText(udtI0201.Chasu) & "' ) "
            Call My_EXECUTE(myCon, mSql)
        End If
    End Sub

    ''' <summary>
    ''' Returns the layout version saved in i0201 for one receipt number and sChasu pair. I0202Save
    ''' and I0203Save use it to choose their layout, because their own lines carry no version field.
    ''' </summary>
    Private Function I020VersionSeek(ByVal JupsuNO As String, ByVal sChasu As String) As String
        Dim mSql As String
        Dim dt As DataTable

        mSql = " SELECT i0201_version FROM i0201 "
        mSql = mSql & " WHERE i0201_jupsuno = '" & SqlText(JupsuNO) & "' "
        mSql = mSql & " AND i0201_schasu = '" & SqlText(sChasu) & "' "
        dt = My_SELECT(myCon, mSql)
        ' No matching row gives "", which matches no Case in the callers. If several rows match,
        ' only the first one returned is used.
        If dt.Rows.Count = 0 Then
            I020VersionSeek = ""
        Else
            ' Appending "" before Trim turns a null column value into an empty string instead of
            ' failing. Trim also removes any padding, so a stored "070 " still matches "070".
            I020VersionSeek = Trim(dt.Rows(0).Item("i0201_version") & "")
        End If
        dt = Nothing
    End Function

    ''' <summary>
    ''' Parses an I0202 line and writes it to table i0202. The receipt number and sChasu are read
    ''' before the version lookup, so any line with a non-blank receipt number produces a row. The
    ''' remaining fields are filled from the line only when the matching i0201 row has version
    ''' "070".
    ''' </summary>
    Private Sub I0202Save(ByVal FileLine As String)
        Dim udtI0202 As modEDIResult.I0202
        Dim mSql As String

        udtI0202 = New modEDIResult.I0202
        ' The first 15 characters hold the receipt field, and characters 9 to 15 of it are kept.
        ' This is the same 7-character key that I0201Save extracts, so the lookup below can find
        ' the I0201 row; "ABCD12340000456" gives "0000456".
        udtI0202.JupsuNO = Mid(modCommon.HLeft(FileLine, 15), 9, 7)
        udtI0202.sChasu = modCommon.HMid(FileLine, 16, 1)
        ' The version comes from the database, not the line. If the I0201 line for this receipt
        ' and sChasu has not been saved yet, the lookup returns "" and no field after position 16
        ' is read.
        Select Case Trim(I020VersionSeek(udtI0202.JupsuNO, udtI0202.sChasu))
            Case "070"
                udtI0202.mIlyun = modCommon.HMid(FileLine, 17, 5)
                udtI0202.Suname = modCommon.HMid(FileLine, 22, 20)
                udtI0202.Jinryogu = modCommon.HMid(FileLine, 42, 2)
                udtI0202.Sagoymd = modCommon.HMid(FileLine, 44, 8)
                ' Gigan is kept as a 16-character text field and written quoted. It is not
                ' converted like the amounts.
                udtI0202.Gigan = modCommon.HMid(FileLine, 52, 16)
                udtI0202.Kumak1 = modCommon.HMid(FileLine, 68, 12)
                udtI0202.Kumak2 = modCommon.HMid(FileLine, 80, 12)
                udtI0202.Kumak3 = modCommon.HMid(FileLine, 92, 12)
                udtI0202.Kumak4 = modCommon.HMid(FileLine, 104, 12)
                udtI0202.Kumak5 = modCommon.HMid(FileLine, 116, 12)
                ' Ilsu is a 3-character field at position 128. Although it is not an amount, it is
                ' converted to a number like the five amounts.
                udtI0202.Ilsu = modCommon.HMid(FileLine, 128, 3)
                udtI0202.Sayu = modCommon.GetStr(modCommon.HMid(FileLine, 131, 250))
                udtI0202.Chamgo = modCommon.GetStr(modCommon.HMid(FileLine, 381, 500))

                ' The five amounts and Ilsu follow the same rule. Numeric text is converted with
                ' CDec, and non-numeric or blank text becomes 0, because all six values are placed
                ' unquoted in the statement.
                If IsNumeric(udtI0202.Kumak1) Then
                    udtI0202.Kumak1 = CDec(udtI0202.Kumak1)
                Else
                    udtI0202.Kumak1 = 0
                End If

                If IsNumeric(udtI0202.Kumak2) Then
                    udtI0202.Kumak2 = CDec(udtI0202.Kumak2)
                Else
                    udtI0202.Kumak2 = 0
                End If

                If IsNumeric(udtI0202.Kumak3) Then
                    udtI0202.Kumak3 = CDec(udtI0202.Kumak3)
                Else
                    udtI0202.Kumak3 = 0
                End If

                If IsNumeric(udtI0202.Kumak4) Then
                    udtI0202.Kumak4 = CDec(udtI0202.Kumak4)
                Else
                    udtI0202.Kumak4 = 0
                End If

                If IsNumeric(udtI0202.Kumak5) Then
                    udtI0202.Kumak5 = CDec(udtI0202.Kumak5)
                Else
                    udtI0202.Kumak5 = 0
                End If

                If IsNumeric(udtI0202.Ilsu) Then
                    udtI0202.Ilsu = CDec(udtI0202.Ilsu)
                Else
                    udtI0202.Ilsu = 0
                End If

        End Select

        ' The 15 named columns must match the order of the VALUES list. The amounts and Ilsu are
        ' unquoted, and every other value is quoted.
        If Trim(udtI0202.JupsuNO) <> "" Then
            mSql = " REPLACE INTO i0202 "
            mSql = mSql & " ( i0202_jupsuno, i0202_schasu, i0202_milyun, i0202_suname, i0202_jinryogu, i0202_sagoymd, i0202_gigan, i0202_1kumak, i0202_2kumak, i0202_3kumak, "
            mSql = mSql & " i0202_4kumak, i0202_5kumak, i0202_ilsu, i0202_sayu, i0202_chamgo )  "
            mSql = mSql & " VALUES ("
            mSql = mSql & " '" & SqlText(udtI0202.JupsuNO) & "', '" & SqlText(udtI0202.sChasu) & "', '" & SqlText(udtI0202.mIlyun) & "', '" & SqlText(udtI0202.Suname) & "', '" & SqlText(udtI0202.Jinryogu) & "', '" & SqlText(udtI0202.Sagoymd) & "', '" & SqlText(udtI0202.Gigan) & "', "
            mSql = mSql & " " & udtI0202.Kumak1 & ", " & udtI0202.Kumak2 & ", " & udtI0202.Kumak3 & ", " & udtI0202.Kumak4 & ", " & udtI0202.Kumak5 & ", " & udtI0202.Ilsu & ", '" & udtI0202.Sayu & "', '" & udtI0202.Chamgo & "' ) "
            Call My_EXECUTE(myCon, mSql)
        End If
    End Sub

    ''' <summary>
    ''' Parses an I0203 line and writes it to table i0203. It reads the key the same way I0202Save
    ''' does and looks up the version in the same way, so it also depends on the I0201 row having
    ''' been saved first.
    ''' </summary>
    Private Sub I0203Save(ByVal FileLine As String)
        Dim udtI0203 As modEDIResult.I0203
        Dim mSql As String

        udtI0203 = New modEDIResult.I0203
        udtI0203.JupsuNO = Mid(modCommon.HLeft(FileLine, 15), 9, 7)
        udtI0203.sChasu = modCommon.HMid(FileLine, 16, 1)
        Select Case Trim(I020VersionSeek(udtI0203.JupsuNO, udtI0203.sChasu))
            Case "070"
                udtI0203.mIlyun = modCommon.HMid(FileLine, 17, 5)
                ' LineNO, hmCode and the two code fields stay as text and are written quoted. Only
                ' the fields converted below go into the statement unquoted.
                udtI0203.LineNO = modCommon.HMid(FileLine, 22, 4)
                udtI0203.hmCode = modCommon.HMid(FileLine, 26, 4)
                udtI0203.Yakgu = modCommon.HMid(FileLine, 30, 2)
                udtI0203.yCode = modCommon.HMid(FileLine, 32, 9)
                udtI0203.ysMyung = modCommon.HMid(FileLine, 41, 70)
                udtI0203.yCode2 = modCommon.HMid(FileLine, 111, 9)
                udtI0203.ysMyung2 = modCommon.HMid(FileLine, 120, 70)
                ' The paired fields are contiguous and run from position 190 to 263: Danga and
                ' Danga2 take 10 characters each, Ilto and Ilto2 take 7, Chongto and Chongto2 take
                ' 3, then sIlto takes 10 and Kumak and joKumak take 12 each.
                udtI0203.Danga = modCommon.HMid(FileLine, 190, 10)
                udtI0203.Danga2 = modCommon.HMid(FileLine, 200, 10)
                udtI0203.Ilto = modCommon.HMid(FileLine, 210, 7)
                udtI0203.Ilto2 = modCommon.HMid(FileLine, 217, 7)
                udtI0203.Chongto = modCommon.HMid(FileLine, 224, 3)
                udtI0203.Chongto2 = modCommon.HMid(FileLine, 227, 3)
                udtI0203.sIlto = modCommon.HMid(FileLine, 230, 10)
                udtI0203.Kumak = modCommon.HMid(FileLine, 240, 12)
                udtI0203.joKumak = modCommon.HMid(FileLine, 252, 12)
                ' Sayu is the 4-character field at position 264. Reason follows at 268 for 350
                ' characters, and both pass through GetStr.
                udtI0203.Sayu = modCommon.GetStr(modCommon.HMid(FileLine, 264, 4))
                udtI0203.Reason = modCommon.GetStr(modCommon.HMid(FileLine, 268, 350))

                ' Each of the nine numeric fields is converted with CDec, or set to 0 when its
                ' text is not numeric, so that no unquoted value in the statement is empty.
                If IsNumeric(udtI0203.Danga) Then
                    udtI0203.Danga = CDec(udtI0203.Danga)
                Else
                    udtI0203.Danga = 0
                End If

                If IsNumeric(udtI0203.Danga2) Then
                    udtI0203.Danga2 = CDec(udtI0203.Danga2)
                Else
                    udtI0203.Danga2 = 0
                End If

                If IsNumeric(udtI0203.Ilto) Then
                    udtI0203.Ilto = CDec(udtI0203.Ilto)
                Else
                    udtI0203.Ilto = 0
                End If

                If IsNumeric(udtI0203.Ilto2) Then
                    udtI0203.Ilto2 = CDec(udtI0203.Ilto2)
                Else
                    udtI0203.Ilto2 = 0
                End If

                If IsNumeric(udtI0203.Chongto) Then
                    udtI0203.Chongto = CDec(udtI0203.Chongto)
                Else
                    udtI0203.Chongto = 0
                End If

                If IsNumeric(udtI0203.Chongto2) Then
                    udtI0203.Chongto2 = CDec(udtI0203.Chongto2)
                Else
                    udtI0203.Chongto2 = 0
                End If

                If IsNumeric(udtI0203.sIlto) Then
                    udtI0203.sIlto = CDec(udtI0203.sIlto)
                Else
                    udtI0203.sIlto = 0
                End If

                If IsNumeric(udtI0203.Kumak) Then
                    udtI0203.Kumak = CDec(udtI0203.Kumak)
                Else
                    udtI0203.Kumak = 0
                End If

                If IsNumeric(udtI0203.joKumak) Then
                    udtI0203.joKumak = CDec(udtI0203.joKumak)
                Else
                    udtI0203.joKumak = 0
                End If

        End Select

        ' The 21 named columns must match the VALUES order below. The nine converted fields are
        ' written unquoted, and every other value is quoted.
        If Trim(udtI0203.JupsuNO) <> "" Then
            mSql = " REPLACE INTO i0203 "
            mSql = mSql & " ( i0203_jupsuno, i0203_schasu, i0203_milyun, i0203_lineno, i0203_hmcode, i0203_yakgu, i0203_ycode, i0203_ysmyung, i0203_ycode2, i0203_ysmyung2, "
            mSql = mSql & " i0203_danga, i0203_danga2, i0203_ilto, i0203_ilto2, i0203_chongto, i0203_chongto2, i0203_silto, i0203_kumak, i0203_jokumak, i0203_sayu, i0203_reason ) "
            mSql = mSql & " VALUES ("
            mSql = mSql & " '" & SqlText(udtI0203.JupsuNO) & "', '" & SqlText(udtI0203.sChasu) & "', '" & SqlText(udtI0203.mIlyun) & "', '" & SqlText(udtI0203.LineNO) & "', '" & SqlText(udtI0203.hmCode) & "', '" & SqlText(udtI0203.Yakgu) & "', '" & SqlText(udtI0203.yCode) & "', '" & SqlText(udtI0203.ysMyung) & "', "
            mSql = mSql & " '" & SqlText(udtI0203.yCode2) & "', '" & SqlText(udtI0203.ysMyung2) & "', " & udtI0203.Danga & ", " & udtI0203.Danga2 & ", " & udtI0203.Ilto & ", " & udtI0203.Ilto2 & ", " & udtI0203.Chongto & ", " & udtI0203.Chongto2 & ", "
            mSql = mSql & " " & udtI0203.sIlto & ", " & udtI0203.Kumak & ", " & udtI0203.joKumak & ", '" & udtI0203.Sayu & "', '" & udtI0203.Reason & "' ) "
            Call My_EXECUTE(myCon, mSql)
        End If
    End Sub


End Class
