' Handles the context-menu actions and lookups for a line grid on this form. Most menu handlers
' find the grid that raised the menu through menuGrid(sender) and act on its active row: license
' conversion, row deletion and 자보 EDI code filling. The reference handler reads Me.sprCode
' instead. dpSelectShow applies a searched dp code to either the block selection or one row.
' selectMessage and jkDangaSeek are standalone helpers: one asks whether a code goes in as 예비급여,
' the other reads a unit price effective on a date.
Option Strict Off
Option Explicit On

Imports cspModCommon.modCommon
Imports cspModCommon.clsCalcModule
Imports cspModComSpread.modComSpread
Imports cspCalculateStructure.clsCalculateStructure

Partial Public Class frmSimsaAdd

    Inherits DevComponents.DotNetBar.OfficeForm


    ''' <summary>
    ''' Returns ysGu when the code should be entered as 예비급여, or "" for insurance. For example, with
    ''' ysGu "b" and notSelect "0", preSuga becomes "b(100/80)" and the user is prompted; answering
    ''' Yes returns "b". The return keeps ysGu's original case even though the match is done on
    ''' UCase.
    ''' </summary>
    Public Function selectMessage(ByVal ysCode As String, ByVal ysMyung As String, ByVal ysGu As String, ByVal notSelect As String, ByVal Multiple As String) As String

        selectMessage = ""

        Dim preSuga As String

        preSuga = ""

        ' Each of A, B, D and E attaches its own ratio label for the prompt text, and notSelect
        ' "1" suppresses the choice for any of them.
        Select Case UCase(ysGu)
            Case "A"
                preSuga = ysGu & "(100/50)"
                If Trim(notSelect) = "1" Then
                    selectMessage = ""
                Else
                    selectMessage = ysGu
                End If
            Case "B"
                preSuga = ysGu & "(100/80)"
                If Trim(notSelect) = "1" Then
                    selectMessage = ""
                Else
                    selectMessage = ysGu
                End If
            Case "D"
                preSuga = ysGu & "(100/30)"
                If Trim(notSelect) = "1" Then
                    selectMessage = ""
                Else
                    selectMessage = ysGu
                End If
            Case "E"
                preSuga = ysGu & "(100/90)"
                If Trim(notSelect) = "1" Then
                    selectMessage = ""
                Else
                    selectMessage = ysGu
                End If

            ' Any other value, including an empty one, is returned unchanged and no prompt is
            ' shown.
            Case Else
                selectMessage = ysGu
                Exit Function
        End Select

        ' This is reached only when notSelect was "1" for A, B, D or E, so no prompt is shown in
        ' that case.
        If selectMessage = "" Then
            Exit Function
        End If

        If Msg(ysCode & "[" & ysMyung & "] 은(는)" & vbCrLf _
                & "`보험`또는 `예비급여[" & preSuga & "]`로 산정할 수 있는 코드입니다.!!" & vbCrLf _
                & "산정지침을 확인하여 `보험`또는 `예비급여`로 적용하세요.!!" & vbCrLf _
                & "`예비급여`로 적용하시겠습니까?" _
                & vbCrLf & vbCrLf _
                & " 예(Y) => 예비급여로적용" _
                & vbCrLf _
                & " 아니오(N) => 급여로 적용", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
            ' Answering No means insurance, so the caller gets "".
            selectMessage = ""
        Else
            selectMessage = ysGu
        End If

        Exit Function

    End Function


    Private Sub mnuMeonheo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMeonheo.Click
        Dim Row As Integer

        ' Uses the grid that opened the menu, so the same handler works for every grid sharing
        ' this menu.
        With menuGrid(sender).Sheets(0)
            Row = .ActiveRowIndex
        End With

        licenseConvShow(Row, menuGrid(sender))
    End Sub
    ''' <summary>
    ''' Rewrites the row's 면허종류 and 면허번호 cells from the LicenseExchange result. The values written
    ''' back are whatever strBunyaCode and strLicenseNo hold after the call, and those two variables
    ''' start empty.
    ''' </summary>
    Private Sub licenseConvShow(ByVal Row As Integer, ByVal sprCode As FarPoint.Win.Spread.FpSpread)
        Dim strDate As String = ""
        Dim strYakchcode As String = ""
        Dim strGubun As String = ""
        Dim strMedicalGwa As String = ""
        Dim strBunyaGubun As String = ""
        Dim strBunyaCode As String = ""
        Dim strLicenseNo As String = ""

        Dim lMedicalKind As String

        With sprCode.Sheets(0)
            strBunyaGubun = Trim(.Cells(Row, .Columns("약수가항코드").Index).Text)
            strYakchcode = Trim(.Cells(Row, .Columns("약수가목코드").Index).Text)
            ' The date goes from "YYYY-MM-DD" to "YYYYMMDD" form before it is passed on.
            strDate = Replace(Trim(.Cells(Row, .Columns("진료일자").Index).Text), "-", "")
            strGubun = Trim(.Cells(Row, .Columns("면허종류").Index).Text)
            strMedicalGwa = Trim(.Cells(Row, .Columns("면허번호").Index).Text)
        End With

        lMedicalKind = ""
        ' lMedicalKind is "6" only for 항 "01" with 목 "50", and "7" only for 항 "06" or "07" with 목
        ' "12". Every other combination passes "".
        Select Case UCase(strBunyaGubun)
            Case "01"
                Select Case Trim(strYakchcode)
                    Case "50"
                        lMedicalKind = "6"
                End Select
            Case "06", "07"
                Select Case Trim(strYakchcode)
                    Case "12"
                        lMedicalKind = "7"
                End Select
        End Select


        ' The boolean argument is True only when deR.dbYh is "H", in either case. The cells are
        ' updated only when the call returns True.
        If DllReflection("cspExchange.dll", "ClsExchange").LicenseExchange(myCon, strDate, strGubun, strMedicalGwa, strBunyaCode, strLicenseNo, cUsrR, UCase(deR.dbYh) = "H", lMedicalKind) Then
            With sprCode.Sheets(0)
                .Cells(Row, .Columns("면허종류").Index).Value = Trim(strBunyaCode)
                .Cells(Row, .Columns("면허번호").Index).Value = Trim(strLicenseNo)
            End With

        End If

    End Sub
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        Dim Row As Integer

        With menuGrid(sender).Sheets(0)
            Row = .ActiveRowIndex
        End With
        deleteCodeOne(menuGrid(sender), Row)

    End Sub
    ''' <summary>
    ''' Removes exactly one row at the given index, with no confirmation and no check that the row
    ''' holds data.
    ''' </summary>
    Private Sub deleteCodeOne(ByVal sprObj As FarPoint.Win.Spread.FpSpread, ByVal Row As Integer)

        With sprObj.Sheets(0)
            .RemoveRows(Row, 1)
        End With

    End Sub
    Private Sub mnuChamgo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChamgo.Click

        Dim strCode As String
        Dim strMyung As String
        Dim lngRow As Integer

        Dim lngSeq As Integer


        ' Always reads the form's own sprCode grid and ignores which grid raised the menu.
        With sprCode.Sheets(0)
            lngRow = .ActiveRowIndex
            strCode = Trim(.Cells(lngRow, .Columns("코드").Index).Text)

            If Trim(strCode) = "" Then
                Exit Sub
            End If

            strMyung = Trim(.Cells(lngRow, .Columns("명칭").Index).Text)


            lngSeq = 0
            If IsNumeric(.Cells(lngRow, .Columns("Seq").Index).Text) Then
                lngSeq = .Cells(lngRow, .Columns("Seq").Index).Text
            End If

        End With

        chamgoShow("2", strCode, lngSeq, strMyung)

    End Sub
    Private Sub mnuJabo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJabo.Click

        Dim strEdiHang As String = ""
        Dim strEdiMok As String = ""

        Dim strHang As String
        Dim strMok As String

        Dim lngRow As Long
        Dim strHCode As String

        With menuGrid(sender).Sheets(0)
            lngRow = .ActiveRowIndex

            strHCode = Trim(.Cells(lngRow, .Columns("코드").Index).Value)

            If Trim(strHCode) = "" Then
                Exit Sub
            End If

            strHang = Trim(.Cells(lngRow, .Columns("약수가항코드").Index).Value)
            strMok = Trim(.Cells(lngRow, .Columns("약수가목코드").Index).Value)

            ' The "H" branch passes "" where the other branch passes "0" as the twelfth argument.
            ' Everything else is identical.
            Select Case UCase(deR.dbYh)
                Case "H"
                    Call EDIJaboHMCodeSeekH(deR.dbSde, scR.giR.Yuhyung, scR.giR.Gongsangchk, strHang, strMok, strEdiHang, strEdiMok, 0, 0, 0, 0, "", "", "7", "", "", "", "", "", "", "")
                Case Else
                    Call EDIJaboHMCodeSeek(deR.dbSde, scR.giR.Yuhyung, scR.giR.Gongsangchk, strHang, strMok, strEdiHang, strEdiMok, 0, 0, 0, 0, "0", "", "7", "", "", "", "", "", "", "")
            End Select
            ' All four cells are overwritten after the lookup, including 항코드 and 목코드 from strHang
            ' and strMok.
            .Cells(lngRow, .Columns("항코드").Index).Value = strHang
            .Cells(lngRow, .Columns("목코드").Index).Value = strMok
            .Cells(lngRow, .Columns("EDI항코드").Index).Value = strEdiHang
            .Cells(lngRow, .Columns("EDI목코드").Index).Value = strEdiMok
        End With

    End Sub
    ''' <summary>
    ''' Applies a dp code chosen through dpSearch. It first finds an add-on rate for the code on the
    ''' visit date, then writes code and rate through dpCodeSetting.
    ''' </summary>
    Private Sub dpSelectShow(ByVal sRow As Integer, ByVal Sutak As String, ByVal dpGubun As String, ByVal sprCode As FarPoint.Win.Spread.FpSpread)

        Dim ysCode As String = ""

        Dim lngGasanYul As Integer
        Dim dpYoyangKiho As String = ""
        Dim strGasanGubun As String

        Dim mIpwonYmd As String

        Dim returnString As String = ""

        ' On the batch grid the batch's date (the claim month's first day, as its lines take in ysCodeInsert)
        mIpwonYmd = If(sprCode Is Me.sprCode, Replace(cmbYmd.Text, "-", ""), batchForm.deR.dbYm & "01")
        ' An empty date stops the process before the search dialog opens.
        If Trim(mIpwonYmd) = "" Then
            MsgBox("해당 내원일이 선택되지 않았습니다.!!!", MsgBoxStyle.Information, "가 나 다 상 사 (주)")
            Exit Sub
        End If

        ' ysCode is passed empty, so the search starts unfiltered. An empty returnString means
        ' nothing was chosen and nothing changes.
        Call DllReflection("cspSeek.dll", "clsSeek").dpSearch(WSREC, myCon, ysCode, dpGubun, returnString)

        If Trim(returnString) <> "" Then
            ysCode = returnString
            With sprCode.Sheets(0)
                ' With a block selection, every row from 0 to the last data row is checked. Rows
                ' are updated only if their 코드 cell is selected and non-empty.
                If IsBlockedSpread(sprCode, 0) Then
                    For lngRow As Integer = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                        If .IsSelected(lngRow, .Columns("코드").Index) Then
                            If Trim(.Cells(lngRow, .Columns("코드").Index).Value) <> "" Then
                                strGasanGubun = Trim(.Cells(lngRow, .Columns("가산구분").Index).Value)
                                ' The rate is looked up again for each row even though its
                                ' arguments do not change within the loop.
                                lngGasanYul = dpGasanyulSeek(dpGubun, ysCode, mIpwonYmd, scR.giR.Yuhyung, dpYoyangKiho)
                                Call dpCodeSetting(lngRow, dpGubun, ysCode, Sutak, dpYoyangKiho, lngGasanYul, sprCode)
                            End If
                        End If
                    Next
                Else
                    ' Without a block selection, only sRow is changed, and only if its code is
                    ' non-empty.
                    If Trim(.Cells(sRow, .Columns("코드").Index).Value) = "" Then Exit Sub
                    strGasanGubun = Trim(.Cells(sRow, .Columns("가산구분").Index).Value)
                    lngGasanYul = dpGasanyulSeek(dpGubun, ysCode, mIpwonYmd, scR.giR.Yuhyung, dpYoyangKiho)
                    Call dpCodeSetting(sRow, dpGubun, ysCode, Sutak, dpYoyangKiho, lngGasanYul, sprCode)
                End If
            End With
        End If


    End Sub

    ''' <summary>
    ''' Returns the unit price for ysCode effective on Ymd and sets notJumsu from the same row.
    ''' tHanbang switches to the hys/hjk tables and reads ys_notjumsu instead of ys_etc4, aliased to
    ''' one name.
    ''' </summary>
    Friend Function jkDangaSeek(ByVal ysCode As String, ByVal Ymd As String, ByVal Yuhyung As String, ByRef notJumsu As String, Optional ByVal Gu As String = "", Optional ByVal tHanbang As Boolean = False) As Double
        Dim adoRs As DataTable
        Dim strSql As String
        Dim JKDanga As Double
        Dim lYs As String = "ys"
        Dim lJk As String = "jk"
        Dim RecordCount As Integer

        Try

            If tHanbang Then
                lYs = "hys"
                lJk = "hjk"
            End If

            strSql = " SELECT " & If(tHanbang, "ys_notjumsu", "ys_etc4") & " AS ys_notjumsu, jk_bodanga, jk_jbdanga, jk_ildanga FROM " & lYs & ", " & lJk & " "
            strSql = strSql & " WHERE ys_code = jk_code "
            ' Inputs are escaped for MySQL string literals, and the "" & prefix turns Nothing into
            ' "".
            strSql = strSql & " AND ys_code = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString("" & ysCode) & "' "
            strSql = strSql & " AND jk_ymd <= '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString("" & Ymd) & "' "
            ' With jk_ymd <= Ymd sorted descending, Rows(0) is the latest price starting on or
            ' before Ymd. For example, of three price rows starting before, before and after Ymd,
            ' the later of the first two is used.
            strSql = strSql & " ORDER BY jk_ymd DESC "

            adoRs = My_SELECT(myCon, strSql, WSREC.DBDir)

            RecordCount = adoRs.Rows.Count

            ' With no matching row the price is 0 and notJumsu is "0".
            If RecordCount = 0 Then
                JKDanga = 0
                notJumsu = "0"
            Else
                JKDanga = 0

                ' Yuhyung "06" reads jk_ildanga and "07" reads jk_jbdanga. Otherwise Gu picks the
                ' column: "2" reads jk_ildanga, "8" or "9" gives 0, and anything else reads
                ' jk_bodanga. A non-numeric cell leaves the price at 0.
                Select Case Trim(Yuhyung)
                    Case "06"
                        If IsNumeric(Trim("" & adoRs.Rows(0).Item("jk_ildanga") & "")) Then
                            JKDanga = CDec(Trim("" & adoRs.Rows(0).Item("jk_ildanga") & ""))
                        End If
                        GoTo NEXT01

                    Case "07"
                        If IsNumeric(Trim("" & adoRs.Rows(0).Item("jk_jbdanga") & "")) Then
                            JKDanga = CDec(Trim("" & adoRs.Rows(0).Item("jk_jbdanga") & ""))
                        End If
                        GoTo NEXT01

                    Case Else
                        Select Case Trim(Gu)
                            Case "2"
                                If IsNumeric(Trim("" & adoRs.Rows(0).Item("jk_ildanga") & "")) Then
                                    JKDanga = CDec(Trim("" & adoRs.Rows(0).Item("jk_ildanga") & ""))
                                End If

                            Case "8", "9"
                                JKDanga = 0

                            Case Else
                                If IsNumeric(Trim("" & adoRs.Rows(0).Item("jk_bodanga") & "")) Then
                                    JKDanga = CDec(Trim("" & adoRs.Rows(0).Item("jk_bodanga") & ""))
                                End If
                        End Select
                End Select


NEXT01:

                ' notJumsu comes from the same latest row even when the price resolved to 0.
                notJumsu = Trim("" & adoRs.Rows(0).Item("ys_notjumsu") & "")

            End If


            adoRs.Dispose()
            adoRs = Nothing

            jkDangaSeek = JKDanga

        Catch ex As Exception
            ' On any exception the error is logged and 0 is returned, and notJumsu keeps whatever
            ' value the caller passed in.
            ErrLog2(ex.Message, True)
            jkDangaSeek = 0

        End Try


    End Function

End Class
