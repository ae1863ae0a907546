' EMR 공용 모듈 (문자·숫자): KS C 5601 바이트 자르기, 값 변환, 반올림.
Imports MySql.Data.MySqlClient

Namespace cspModCommon

    Partial Public Module modCommon
        ''' <summary>EDI 파일의 문자 집합 (CP949: 한글 한 자는 2바이트).</summary>
        Public ReadOnly KSC As Text.Encoding = Text.Encoding.GetEncoding("ks_c_5601-1987")

        ''' <summary>KS C 5601 바이트 수.</summary>
        Public Function HLen(ByVal s As String) As Integer
            Return KSC.GetByteCount(s & "")
        End Function

        ''' <summary>앞에서 n 바이트. noPad 가 아니면 모자란 만큼 공백을 붙여 꼭 n 바이트로 만든다.</summary>
        Public Function HLeft(ByVal s As String, ByVal n As Integer, Optional ByVal noPad As Boolean = False) As String
            Return HMid(s, 1, n, noPad)
        End Function

        ''' <summary>
        ''' start(1부터) 바이트에서 len 바이트. 잘린 한글 반 글자는 공백 한 칸이 된다(폭은 그대로).
        ''' noPad 가 아니면 모자란 만큼 공백을 붙인다.
        ''' </summary>
        Public Function HMid(ByVal s As String, ByVal start As Integer, ByVal len As Integer, Optional ByVal noPad As Boolean = False) As String
            s = s & ""
            Dim st = Math.Max(start, 1) - 1, en = st + Math.Max(len, 0)
            Dim sb As New Text.StringBuilder
            Dim pos = 0, used = 0
            Dim i = 0
            While i < s.Length AndAlso pos < en
                Dim ch = If(Char.IsHighSurrogate(s(i)) AndAlso i + 1 < s.Length, s.Substring(i, 2), s(i).ToString())
                Dim w = KSC.GetByteCount(ch)
                Dim a = Math.Max(pos, st), b = Math.Min(pos + w, en)
                If a < b Then
                    If b - a = w Then sb.Append(ch) Else sb.Append(" "c, b - a)
                    used += b - a
                End If
                pos += w
                i += ch.Length
            End While
            If Not noPad AndAlso used < len Then sb.Append(" "c, len - used)
            Return sb.ToString()
        End Function

        ''' <summary>글자 정리: Nothing 은 "", NUL·줄바꿈 제거, 앞뒤 공백 제거, n > 0 이면 n 바이트까지.</summary>
        Public Function GetStr(ByVal s As Object, Optional ByVal n As Integer = 0) As String
            Dim t = If(s Is Nothing OrElse IsDBNull(s), "", CStr(s))
            t = t.Replace(vbNullChar, "").Replace(vbCr, "").Replace(vbLf, " ").Trim()
            If n > 0 AndAlso HLen(t) > n Then t = HLeft(t, n, True).TrimEnd()
            Return t
        End Function

        ''' <summary>SQL 따옴표 안에 넣을 값 (이스케이프), n > 0 이면 n 바이트까지.</summary>
        Public Function SqlStr(ByVal s As Object, Optional ByVal n As Integer = 0) As String
            Dim t = If(s Is Nothing OrElse IsDBNull(s), "", CStr(s))
            If n > 0 AndAlso HLen(t) > n Then t = HLeft(t, n, True).TrimEnd()
            Return MySqlHelper.EscapeString(t)
        End Function

        ''' <summary>숫자 값 (쉼표 무시, Nothing·DBNull·글자는 0).</summary>
        Public Function myVal(ByVal v As Object) As Double
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            Return Val(CStr(v).Replace(",", "").Trim())
        End Function

        ''' <summary>날짜 글자에서 구분자(- / . 공백) 를 뺀다: "2024-01-05" → "20240105".</summary>
        ''' <summary>화면에 보일 날짜: yyyyMMdd 는 yyyy-MM-dd, yyyyMM 은 yyyy-MM. 그 밖은 앞뒤 공백만 뺀다.</summary>
        Public Function Dtrim(ByVal s As Object) As String
            Dim t = If(s Is Nothing OrElse IsDBNull(s), "", CStr(s)).Trim()
            Dim d = GetOnlyNumber(t)
            If d.Length = 8 AndAlso d.Length >= t.Length - 2 Then Return d.Substring(0, 4) & "-" & d.Substring(4, 2) & "-" & d.Substring(6, 2)
            If d.Length = 6 AndAlso d.Length >= t.Length - 1 Then Return d.Substring(0, 4) & "-" & d.Substring(4, 2)
            Return t
        End Function

        ''' <summary>
        ''' 반올림. wonUnit 이면 digits 는 원 단위 자리(1 = 10원 단위), 아니면 소수 자리.
        ''' mode "-" 는 버림(절사), "+" 는 올림, 그 밖은 사사오입.
        ''' </summary>
        Public Function RoundD(ByVal value As Double, Optional ByVal digits As Integer = 0, Optional ByVal wonUnit As Boolean = True,
                               Optional ByVal mode As String = "") As Double
            Dim unit As Decimal = If(wonUnit, CDec(10 ^ digits), CDec(10 ^ -digits))
            Dim q = CDec(value) / unit
            Select Case Trim(mode)
                Case "-" : q = Decimal.Truncate(q)
                Case "+" : q = If(q > Decimal.Truncate(q), Decimal.Truncate(q) + 1, Decimal.Truncate(q))
                Case Else : q = Decimal.Round(q, MidpointRounding.AwayFromZero)
            End Select
            Return CDbl(q * unit)
        End Function

        ''' <summary>원 단위 사사오입.</summary>
        Public Function Round(ByVal value As Double) As Double
            Return RoundD(value)
        End Function

        ''' <summary>RoundD 와 같다 (자리·원 단위·방식을 주는 꼴).</summary>
        Public Function Round(ByVal value As Double, ByVal digits As Integer, ByVal wonUnit As Boolean, ByVal mode As String) As Double
            Return RoundD(value, digits, wonUnit, mode)
        End Function

        ''' <summary>16진 글자("424D...") 를 바이트로.</summary>
        Public Function Hex_To_Bytes(ByVal hex As String) As Byte()
            Dim h = (hex & "").Trim()
            Dim b(h.Length \ 2 - 1) As Byte
            For i = 0 To b.Length - 1
                b(i) = Convert.ToByte(h.Substring(i * 2, 2), 16)
            Next
            Return b
        End Function

        ''' <summary>코드 정리 (앞뒤 공백 제거, 대문자).</summary>
        Public Function NumFormat(ByVal code As Object) As String
            Return UCase(Trim(If(code Is Nothing OrElse IsDBNull(code), "", CStr(code))))
        End Function

        ''' <summary>그 달의 날 수.</summary>
        Public Function NalsuGaesan2(ByVal yy As Integer, ByVal mm As Integer) As Integer
            Return Date.DaysInMonth(yy, mm)
        End Function

        ''' <summary>
        ''' 기준일(yyyyMMdd) 의 만 나이 (글자, 세 자리). 주민번호 7번째 자리로 출생 세기와 성별(M/F) 을 정한다.
        ''' </summary>
        Public Function NaiGaesan2(ByVal ymd As String, ByVal jumin As String, ByRef sex As String) As String
            Dim j = GetOnlyNumber(jumin)
            If j.Length < 7 OrElse Not IsNumeric(j.Substring(0, 7)) Then sex = "" : Return "000"
            Dim g = CInt(j.Substring(6, 1))
            Dim century = If(g = 9 OrElse g = 0, 1800, If(g <= 2 OrElse g = 5 OrElse g = 6, 1900, 2000))
            sex = If(g Mod 2 = 1, "M", "F")
            Dim birth = (century + CInt(j.Substring(0, 2))) * 10000 + CInt(j.Substring(2, 4))
            Dim age = Math.Max(0, (CInt(Val(GetOnlyNumber(ymd))) - birth) \ 10000)
            Return Format(age, "000")
        End Function
    End Module

End Namespace
