' Looks up a single f0502 record by five key values and copies its contents onto this form. Text
' fields go to labels and a notes box, and amounts go into the first sheet of sprF0502. The query
' is built from escaped string literals and run through modCommon.My_SELECT on the shared
' modCommon.myCon connection, so that connection must be usable before the call. Only the first
' returned row is read. The Boolean result tells the caller whether anything was shown, and when
' no row matches the form is left untouched.
Imports cspModCommon
Imports MySql.Data.MySqlClient

Partial Public Class frmEDIBohoJungsan
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "문서번호로 조회"
    ''' <summary>
    ''' All five arguments must match the stored columns exactly, since each becomes an equality
    ''' test in the WHERE clause. Returns True after filling the form and False when the query finds
    ''' no rows.
    ''' </summary>
    Private Function F0502Display(ByVal jChasu As String, ByVal Tymd As String, ByVal jupsuNO As String, ByVal Chilyun As String, ByVal YeonNO As String) As Boolean

        Dim Ds As DataTable
        Dim SQL As String

        SQL = " SELECT * FROM f0502 "
        ' Each key follows the same pattern. Appending "" turns a Nothing argument into an empty
        ' string, MySqlHelper.EscapeString escapes quote characters, and the value is wrapped in
        ' single quotes so it is compared as text. The CrLf separators only lay the statement out
        ' over several lines.
        SQL = SQL + ControlChars.CrLf + " WHERE f0502_jchasu = '" & MySqlHelper.EscapeString(jChasu & "") & "' "
        SQL = SQL + ControlChars.CrLf + " AND f0502_tymd = '" & MySqlHelper.EscapeString(Tymd & "") & "' "
        SQL = SQL + ControlChars.CrLf + " AND f0502_jupsuno = '" & MySqlHelper.EscapeString(jupsuNO & "") & "' "
        SQL = SQL + ControlChars.CrLf + " AND f0502_chilyun = '" & MySqlHelper.EscapeString(Chilyun & "") & "' "
        SQL = SQL + ControlChars.CrLf + " AND f0502_yeonno = '" & MySqlHelper.EscapeString(YeonNO & "") & "' "

        Ds = modCommon.My_SELECT(modCommon.myCon, SQL, "")
        ' This returns before any control is assigned, so a failed lookup keeps whatever the form
        ' displayed before.
        If Ds.Rows.Count = 0 Then
            Ds = Nothing
            Return False
        End If

        Dim SimsaGubun As String = Trim(Ds.Rows(0).Item("f0502_simsagubun") & "")
        ' A value of "1" shows a fixed label. Any other numeric value is shown as that number plus
        ' one followed by 심, so "2" gives 3심 and "0" gives 1심. A blank or non-numeric value
        ' matches neither branch, so lblSimsaGubun keeps its previous text.
        Select Case Trim(SimsaGubun)
            Case "1"
                Me.lblSimsaGubun.Text = "재심"
            Case Else

                If IsNumeric(SimsaGubun) Then
                    Me.lblSimsaGubun.Text = CDbl(SimsaGubun) + 1 & "심"
                End If
        End Select

        ' Each text column is concatenated with "" and trimmed, so a database null shows as an
        ' empty label.
        Me.lblDamdangBuseo.Text = Trim(Ds.Rows(0).Item("f0502_damdangbuseo") & "")
        Me.lblDamdangJo.Text = Trim(Ds.Rows(0).Item("f0502_damdangjo") & "")
        Me.lblDamdangJa.Text = Trim(Ds.Rows(0).Item("f0502_damdangja") & "")
        Me.lblDamdangNumber.Text = Trim(Ds.Rows(0).Item("f0502_damdangnumber") & "")
        Me.lblWorkName.Text = Trim(Ds.Rows(0).Item("f0502_workname") & "")
        Me.lblDamdangTel.Text = Trim(Ds.Rows(0).Item("f0502_damdangtel") & "")
        Me.txtChamgo.Text = Trim(Ds.Rows(0).Item("f0502_chamgo") & "")

        ' Column 1 takes the s-prefixed fields and column 3 the j-prefixed ones, on the same row
        ' for the same item where both exist. Rows are fixed positions, so changing the sheet
        ' layout means changing these indexes. Each amount passes through Val and the "#,###"
        ' format: 1234567 shows as 1,234,567, 12.7 rounds to 13, and zero shows as an empty cell
        ' because the pattern has no mandatory digit.
        With Me.sprF0502.Sheets(0)

            '신청부문
            .Cells(0, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_swhankumak")), "#,###") '1. 신청금액 - 원화
            .Cells(1, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_saddkumak")), "#,###") '2. 신청금액 - 추가
            .Cells(2, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_schongkumak")), "#,###") '3. 신청금액 - 계
            .Cells(3, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_sbonkumak")), "#,###") '본인부담금
            .Cells(4, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_sdaebulkumak")), "#,###") '대불금
            .Cells(5, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_sjangkumak")), "#,###") '장제비
            .Cells(6, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_schungkumak")), "#,###") '4. 신청금액 - 총계
            .Cells(7, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_sbchung")), "#,###")
            .Cells(8, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_ssimsakumak")), "#,###") '5. 심사금액
            .Cells(9, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_schong")), "#,###") '5. 심사금액 - 총계
            .Cells(10, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_ssutakkumak")), "#,###") '수탁검사금액
            .Cells(11, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_sdrugmargin")), "#,###") '2(나)막대환산계수
            .Cells(12, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_sschong")), "#,###") '2. 심사금액 - 계
            .Cells(13, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_sachongkumak")), "#,###") '2. 심사금액 - 총계
            .Cells(14, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_sbhbonminus")), "#,###") '본인부담(감액)
            .Cells(15, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_sbhbonadd")), "#,###") '본인부담(가산)
            .Cells(16, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_sbhbonkumak")), "#,###") '본인부담 금액
            .Cells(17, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_spbonminus")), "#,###") '보전(감액)
            .Cells(18, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_spbonadd")), "#,###") '보전(가산)
            .Cells(19, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_spchongkumak")), "#,###") '2. 심사금액 - 계
            .Cells(20, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_spbonkumak")), "#,###") '1. 심사금액 - 원화
            .Cells(21, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_spchungkumak")), "#,###") '3. 심사금액 - 총계
            .Cells(22, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_spbchungkumak")), "#,###") '보전총금액
            .Cells(23, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_ssbonminus")), "#,###") '차감(감액)
            .Cells(24, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_ssbonadd")), "#,###") '차감(가산)

            ' Row 25 is skipped in column 1, so that cell keeps whatever it already held.
            .Cells(26, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_swhakingunsu")), "#,###")
            .Cells(27, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_sgunsu")), "#,###")
            .Cells(28, 1).Text = Format(Val(Ds.Rows(0).Item("f0502_jungsankumak")), "#,###") '당초신청금액

            '조정부문
            .Cells(0, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jwhankumak")), "#,###") '1. 신청금액 - 원화
            .Cells(1, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jaddkumak")), "#,###") '2. 신청금액 - 추가
            .Cells(2, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jchongkumak")), "#,###") '3. 신청금액 - 계
            .Cells(3, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jbonkumak")), "#,###") '본인부담금
            .Cells(4, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jdaebulkumak")), "#,###") '대불금
            .Cells(5, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jjangkumak")), "#,###") '장제비
            .Cells(6, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jchungkumak")), "#,###") '4. 신청금액 - 총계
            .Cells(7, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jbchung")), "#,###")
            .Cells(8, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jsimsakumak")), "#,###") '5. 심사금액
            .Cells(9, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jchong")), "#,###") '5. 심사금액 - 총계
            .Cells(10, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jsutakkumak")), "#,###") '수탁검사금액
            .Cells(11, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jdrugmargin")), "#,###") '2(나)막대환산계수
            .Cells(12, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jschong")), "#,###") '2. 심사금액 - 계
            .Cells(13, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jachongkumak")), "#,###") '2. 심사금액 - 총계
            .Cells(14, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jbhbonminus")), "#,###") '본인부담(감액)
            .Cells(15, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jbhbonadd")), "#,###") '본인부담(가산)
            .Cells(16, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jbhbonkumak")), "#,###") '본인부담 금액
            .Cells(17, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jpbonminus")), "#,###") '보전(감액)
            .Cells(18, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jpbonadd")), "#,###") '보전(가산)
            .Cells(19, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jpchongkumak")), "#,###") '2. 심사금액 - 계
            .Cells(20, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jpbonkumak")), "#,###") '1. 심사금액 - 원화
            .Cells(21, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jpchungkumak")), "#,###") '3. 심사금액 - 총계
            .Cells(22, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jpbchungkumak")), "#,###") '보전총금액
            .Cells(23, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jsbonminus")), "#,###") '차감(감액)
            .Cells(24, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jsbonadd")), "#,###") '차감(가산)
            ' Only column 3 fills row 25 in this method.
            .Cells(25, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jungsanchaek")), "#,###") '추가지급

            ' Rows 26 to 29 use the same format, so a zero value appears blank here too.
            .Cells(26, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jwhakingunsu")), "#,###")
            .Cells(27, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jgunsu")), "#,###")
            .Cells(28, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_idrugmargin")), "#,###")
            ' Row 29 is filled only in column 3; column 1 of that row is never written here.
            .Cells(29, 3).Text = Format(Val(Ds.Rows(0).Item("f0502_jungsangunsu")), "#,###")

        End With

        ' The table reference is dropped before returning True, so the caller receives only the
        ' Boolean, with the data already on screen.
        Ds = Nothing
        Return True

    End Function

#End Region


End Class
