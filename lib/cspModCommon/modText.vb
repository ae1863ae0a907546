' EMR shared module (text and numbers): KS C 5601 byte cuts, value conversion, rounding.
Imports MySql.Data.MySqlClient

Namespace cspModCommon

    Partial Public Module modCommon
        ''' <summary>Character set of the EDI files (CP949: a Hangul character takes 2 bytes).</summary>
        Public ReadOnly KSC As Text.Encoding = Text.Encoding.GetEncoding("ks_c_5601-1987")

        ''' <summary>Length in KS C 5601 bytes.</summary>
        Public Function HLen(ByVal s As String) As Integer
            Return KSC.GetByteCount(s & "")
        End Function

        ''' <summary>The first n bytes; unless noPad, padded with spaces to exactly n bytes.</summary>
        Public Function HLeft(ByVal s As String, ByVal n As Integer, Optional ByVal noPad As Boolean = False) As String
            Return HMid(s, 1, n, noPad)
        End Function

        ''' <summary>
        ''' len bytes from byte start (1-based). Half of a cut Hangul character becomes a space (the width
        ''' stays); unless noPad, padded with spaces to len bytes.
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

        ''' <summary>Cleaned text: Nothing gives "", NUL and line breaks go, trimmed, cut to n bytes when n > 0.</summary>
        Public Function GetStr(ByVal s As Object, Optional ByVal n As Integer = 0) As String
            Dim t = If(s Is Nothing OrElse IsDBNull(s), "", CStr(s))
            t = t.Replace(vbNullChar, "").Replace(vbCr, "").Replace(vbLf, " ").Trim()
            If n > 0 AndAlso HLen(t) > n Then t = HLeft(t, n, True).TrimEnd()
            Return t
        End Function

        ''' <summary>A value escaped for SQL quotes, cut to n bytes when n > 0.</summary>
        Public Function SqlStr(ByVal s As Object, Optional ByVal n As Integer = 0) As String
            Dim t = If(s Is Nothing OrElse IsDBNull(s), "", CStr(s))
            If n > 0 AndAlso HLen(t) > n Then t = HLeft(t, n, True).TrimEnd()
            Return MySqlHelper.EscapeString(t)
        End Function

        ''' <summary>Numeric value (commas ignored; Nothing, DBNull and text give 0).</summary>
        Public Function myVal(ByVal v As Object) As Double
            If v Is Nothing OrElse IsDBNull(v) Then Return 0
            Return Val(CStr(v).Replace(",", "").Trim())
        End Function

        ''' <summary>A date for the screen: yyyyMMdd as yyyy-MM-dd, yyyyMM as yyyy-MM; anything else only trimmed.</summary>
        Public Function Dtrim(ByVal s As Object) As String
            Dim t = If(s Is Nothing OrElse IsDBNull(s), "", CStr(s)).Trim()
            Dim d = GetOnlyNumber(t)
            If d.Length = 8 AndAlso d.Length >= t.Length - 2 Then Return d.Substring(0, 4) & "-" & d.Substring(4, 2) & "-" & d.Substring(6, 2)
            If d.Length = 6 AndAlso d.Length >= t.Length - 1 Then Return d.Substring(0, 4) & "-" & d.Substring(4, 2)
            Return t
        End Function

        ''' <summary>
        ''' Rounding. With wonUnit, digits are won places (1 = 10-won units), otherwise decimal places.
        ''' Without wonUnit, the amounts' 1 and 2 (10- and 100-won units) stay won places and more
        ''' digits are decimals (doses to 4 places). mode "-" truncates, "+" rounds up, else half up.
        ''' </summary>
        Public Function RoundD(ByVal value As Double, Optional ByVal digits As Integer = 0, Optional ByVal wonUnit As Boolean? = Nothing,
                               Optional ByVal mode As String = "") As Double
            Dim unit As Decimal = If(If(wonUnit, digits <= 2), CDec(10 ^ digits), CDec(10 ^ -digits))
            Dim q = CDec(value) / unit
            Select Case Trim(mode)
                Case "-" : q = Decimal.Truncate(q)
                Case "+" : q = If(q > Decimal.Truncate(q), Decimal.Truncate(q) + 1, Decimal.Truncate(q))
                Case Else : q = Decimal.Round(q, MidpointRounding.AwayFromZero)
            End Select
            Return CDbl(q * unit)
        End Function

        ''' <summary>Rounds half up to the won.</summary>
        Public Function Round(ByVal value As Double) As Double
            Return RoundD(value)
        End Function

        ''' <summary>RoundD, given places, won unit and mode.</summary>
        Public Function Round(ByVal value As Double, ByVal digits As Integer, ByVal wonUnit As Boolean, ByVal mode As String) As Double
            Return RoundD(value, digits, wonUnit, mode)
        End Function

        ''' <summary>Hex text ("424D...") as bytes.</summary>
        Public Function Hex_To_Bytes(ByVal hex As String) As Byte()
            Dim h = (hex & "").Trim()
            Dim b(h.Length \ 2 - 1) As Byte
            For i = 0 To b.Length - 1
                b(i) = Convert.ToByte(h.Substring(i * 2, 2), 16)
            Next
            Return b
        End Function

        ''' <summary>A code trimmed and upper-cased.</summary>
        Public Function NumFormat(ByVal code As Object) As String
            Return UCase(Trim(If(code Is Nothing OrElse IsDBNull(code), "", CStr(code))))
        End Function

        ''' <summary>Days in the month.</summary>
        Public Function NalsuGaesan2(ByVal yy As Integer, ByVal mm As Integer) As Integer
            Return Date.DaysInMonth(yy, mm)
        End Function

        ''' <summary>
        ''' Age in full years on ymd (yyyyMMdd) as three digits. The 7th digit of the resident number gives
        ''' the century of birth and the sex (M/F).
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
