' Imports an EDI result file named I040 from the accept directory into the i040 table. Each line
' is cut into fixed-position fields, and the amount fields are normalized to plain numbers. A row
' is written for each line that carries a receipt number. Text values pass through EscSql before
' being quoted into the statement, while amounts go in unquoted, and the file is deleted once
' reading ends.
#Region "IMPORT"
Imports System.Data.OleDb
Imports System.IO
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports cspModCommon



Imports cspCalculate.cCalculate
Imports cspCalculateStructure.modCalculateRecord

#End Region


Partial Public Class frmEDI
    Inherits Form

#Region "Enum"
    Private Structure acceptRecord
        Dim Seosik As String       '/* 서식번호 */
        Dim acGubun As String      '/* 청구분류 */
        Dim ChungguNO As String    '/* 청구번호 */
        Dim JupsuNO As String      '/* 접수번호 */
        Dim boGubun As String      '/* 보호인부담층 */
        Dim Yoyangkiho As String   '/* 요양기호      */
        Dim jupsuDate As String    '/* 접수일자 */
        Dim Saup As String         '/* 사업년도         */
        Dim Weibgu As String       '/* 회차             */
        Dim Chasu As String        '/* 차수            */
        Dim Sde As String          '/* 보호인부담금 */
        Dim Gubun As String        '/* 산재구분 */
        Dim dbWeek As String
        Dim Hanbang As String
        Dim Chunggu As String
        Dim jaboKiho As String


        ''' <summary>
        ''' Structure fields start as Nothing; this sets every one to an empty string so a reused
        ''' value keeps nothing from an earlier record.
        ''' </summary>
        Public Sub Initialize()
            Seosik = ""
            acGubun = ""
            ChungguNO = ""
            JupsuNO = ""
            boGubun = ""
            Yoyangkiho = ""
            jupsuDate = ""
            Saup = ""
            Weibgu = ""
            Chasu = ""
            Sde = ""
            Gubun = ""
            dbWeek = ""
            Hanbang = ""
            Chunggu = ""
            jaboKiho = ""
        End Sub
    End Structure
#End Region
#Region "Procedur"
    Private Sub I040FileRead()
        Dim ArrString As String
        ' One instance is refilled for every line; each parsed field is overwritten on each line,
        ' so values from the previous record do not carry over.
        Dim I040 As modEDIResult.I040

        I040 = New modEDIResult.I040

        ' The name 'I040' is appended directly to the trimmed directory setting, so that setting
        ' must end with a path separator.
        ArrString = Trim(WSREC.EdiAcceptDir) & "I040"
        ' Dir returns an empty string when no file matches, so the method returns without touching
        ' the database or deleting anything.
        If Dir(ArrString) = "" Then Exit Sub '/*해당파일 존재하지 않으면 Exit */
        ' The file is decoded as the Korean code page ks_c_5601-1987 so Hangul in names and
        ' reasons reads correctly.
        Using SR As New StreamReader(ArrString, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        ' Each line is one fixed-width record; positions start at 1, and the last field (position
        ' 567, width 700) reaches position 1266.
        Do While SR.EndOfStream = False
            Dim strSQL, strTmp As String
            strTmp = SR.ReadLine()
            I040.Version = modCommon.HLeft(strTmp, 3, False) '레코드 구문 버전번호
            ' The receipt number is the last seven characters of the 15-wide field at position 4,
            ' that is, characters 9 through 15 of it.
            I040.JupsuNO = Mid(modCommon.HMid(strTmp, 4, 15, False), 9, 7) '접수번호구분
            I040.sChasu = modCommon.HMid(strTmp, 19, 1, False) '지급결정구분
            I040.SeosikNO = modCommon.HMid(strTmp, 20, 4, False) '서식번호
            I040.Yoyangkiho = modCommon.HMid(strTmp, 24, 7, False) '요양기관 기호
            I040.Daepyo = modCommon.HMid(strTmp, 31, 20, False) '대표자명
            I040.sjGubun = modCommon.HMid(strTmp, 51, 1, False) '서면전자구분
            I040.sendNO = modCommon.HMid(strTmp, 52, 20, False) '전송번호
            I040.ChungguNO = modCommon.HMid(strTmp, 72, 10, False) '청구번호
            I040.Jupymd = modCommon.HMid(strTmp, 82, 8, False) '접수연월일
            I040.Tongjiymd = modCommon.HMid(strTmp, 90, 8, False) '심사통계연월일
            I040.Payymd = modCommon.HMid(strTmp, 98, 8, False) '심사지급연월일
            I040.BankNO = modCommon.HMid(strTmp, 106, 17, False) '금융기관구좌
            I040.bankCode = modCommon.HMid(strTmp, 123, 11, False) '금융기관기호
            I040.Chung = modCommon.HMid(strTmp, 134, 10, False) '산재합계금액
            I040.gKumak1 = modCommon.HMid(strTmp, 144, 10, False) '산재영수금액
            I040.gKumak2 = modCommon.HMid(strTmp, 154, 10, False) '산재삭감금액
            I040.gYul = modCommon.HMid(strTmp, 164, 7, False) '산재삭감률
            I040.gKumak3 = modCommon.HMid(strTmp, 171, 10, False) '산재본인부담금
            I040.soTax = modCommon.HMid(strTmp, 181, 12, False) '소득세
            I040.juminTax = modCommon.HMid(strTmp, 193, 12, False) '주민세
            I040.gongjeTax = modCommon.HMid(strTmp, 205, 12, False) '공제세액
            I040.Sayu = modCommon.GetStr(modCommon.HMid(strTmp, 217, 350, False), 0) '기타사유
            I040.Chamgo = modCommon.GetStr(modCommon.HMid(strTmp, 567, 700, False), 0) '참고사항

            ' An amount is kept only if IsNumeric; CDec then CStr drops padding and leading zeros,
            ' e.g. "0000015000" becomes "15000" and a blank field becomes "0", so the value can
            ' sit unquoted in the SQL.
            If IsNumeric(I040.Chung) = True Then : I040.Chung = CStr(CDec(I040.Chung))
            Else : I040.Chung = CStr(0) : End If
            If IsNumeric(I040.gKumak1) = True Then : I040.gKumak1 = CStr(CDec(I040.gKumak1))
            Else : I040.gKumak1 = CStr(0) : End If
            If IsNumeric(I040.gKumak2) = True Then : I040.gKumak2 = CStr(CDec(I040.gKumak2))
            Else : I040.gKumak2 = CStr(0) : End If
            ' The rate keeps its fractional part, e.g. "0012.50" becomes "12.5".
            If IsNumeric(I040.gYul) = True Then : I040.gYul = CStr(CDec(I040.gYul))
            Else : I040.gYul = CStr(0) : End If
            If IsNumeric(I040.gKumak3) = True Then : I040.gKumak3 = CStr(CDec(I040.gKumak3))

            Else : I040.gKumak3 = CStr(0) : End If
            If IsNumeric(I040.soTax) = True Then : I040.soTax = CStr(CDec(I040.soTax))

            Else : I040.soTax = CStr(0) : End If
            If IsNumeric(I040.juminTax) = True Then : I040.juminTax = CStr(CDec(I040.juminTax))
            Else : I040.juminTax = CStr(0) : End If
            If IsNumeric(I040.gongjeTax) = True Then : I040.gongjeTax = CStr(CDec(I040.gongjeTax))
            Else : I040.gongjeTax = CStr(0) : End If

            ' Lines with a blank receipt number, such as an empty trailing line, write nothing.
            If Trim(I040.JupsuNO) <> "" Then
                ' Called before the statement is built, whose last three values are read from
                ' I040.Saup, I040.Weibgu and I040.Chasu.
                Call ChasuRead(I040.JupsuNO, "", I040.Saup, I040.Weibgu, I040.Chasu)
                ' MySQL REPLACE INTO deletes any existing row sharing a primary or unique key with
                ' the new one before inserting, so re-importing a record overwrites it instead of
                ' failing on a duplicate key.
                strSQL = " REPLACE INTO i040 "
                strSQL = strSQL & " ( i040_version, i040_jupsuno, i040_schasu, i040_seosikno, i040_yoyangkiho, i040_daepyo, i040_sjgubun, i040_sendno, i040_chungguno, i040_jupymd, "
                strSQL = strSQL & " i040_tongjiymd, i040_payymd, i040_bankno, i040_bankcode, i040_chung, i040_gkumak1, i040_gkumak2, i040_gyul, i040_gkumak3, i040_sotax, i040_jumintax, "
                strSQL = strSQL & " i040_gonjetax, i040_sayu, i040_chamgo, i040_saup, i040_weibgu, i040_chasu ) "
                strSQL = strSQL & " VALUES ("
                strSQL = strSQL & " '" & EscSql(I040.Version) & "', '" & EscSql(I040.JupsuNO) & "', '" & EscSql(I040.sChasu) & "', '" & EscSql(I040.SeosikNO) & "', '" & EscSql(I040.Yoyangkiho) & "', '" & EscSql(I040.Daepyo) & "', '" & EscSql(I040.sjGubun) & "', "
                strSQL = strSQL & " '" & EscSql(I040.sendNO) & "', '" & EscSql(I040.ChungguNO) & "', '" & EscSql(I040.Jupymd) & "', '" & EscSql(I040.Tongjiymd) & "', '" & EscSql(I040.Payymd) & "', '" & EscSql(I040.BankNO) & "', '" & EscSql(I040.bankCode) & "',  "
                ' Amounts skip quoting and EscSql because the checks above leave only numeric text
                ' or "0".
                strSQL = strSQL & " " & I040.Chung & ", " & I040.gKumak1 & ", " & I040.gKumak2 & ", " & I040.gYul & ", " & I040.gKumak3 & ", " & I040.soTax & ", " & I040.juminTax & ", " & I040.gongjeTax & ", "
                strSQL = strSQL & " '" & EscSql(I040.Sayu) & "', '" & EscSql(I040.Chamgo) & "', '" & EscSql(I040.Saup) & "', '" & EscSql(I040.Weibgu) & "', '" & EscSql(I040.Chasu) & "' ) "

                Call My_EXECUTE(myCon, strSQL, "")

            End If
        Loop
        SR.Close()
        End Using
        ' Runs after the reader is closed; if an exception escapes the loop, this line is not
        ' reached and the file stays for another run.
        Kill(ArrString)
    End Sub

    ''' <summary>
    ''' Escapes characters such as quotes and backslashes so a value can sit inside single quotes in
    ''' a MySQL statement; Nothing becomes an empty string, giving ''.
    ''' </summary>
    Private Shared Function EscSql(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function
#End Region

End Class
