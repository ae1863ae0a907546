Imports cspModCommon.modCommon

Partial Public Class frmEDILDRGSubmit
    ''' <summary>
    ''' For each patient of the claim data (dt: gi rows) reads this month's (Ym) patient assessment
    ''' (ltcdrglist) and fills the submit list (sheet 0). Column 14 is the submit line written to
    ''' the file as it is, column 15 the assessment's type. Errors go to test.ldrgerror and show on
    ''' the error sheet. The patient group fee code is the value stored with the assessment
    ''' (ldl_etc3).
    ''' </summary>
    Public Sub SubmitList(ByVal dt As DataTable, ByVal Saup As String, ByVal Ym As String, ByVal tYuhyung As String)
        ' patList is reused for every assessment in the loop below, so it starts as Nothing and is
        ' reset before each read.
        Dim patList As PatientList = Nothing
        ' With tYuhyung "1" the code is SYoyangNo plus a trailing "0"; any other value uses
        ' Yoyangno. WKSREC(Saup) is read either way.
        Dim yoyangkiho As String = If(tYuhyung = "1", WKSREC(Saup).SYoyangNo & "0", WKSREC(Saup).Yoyangno)
        ' The query runs once per claim row. It keeps only assessments whose start date falls in
        ' Ym and whose ldl_dc is not '1', in start-date order, so a patient with two assessments
        ' in the month gets two grid rows in date order.
        Dim sql As String = " SELECT *, " & Decryptsql("ldl_jumin", "ldljumin") & " FROM ltcdrglist " &
                            " WHERE ldl_saup = @saup AND ldl_chart = @chart AND ldl_yuhyung = @yuhyung AND ldl_ibymd = @ibymd " &
                            " AND LEFT(ldl_startymd, 6) = @ym AND ldl_dc <> '1' ORDER BY ldl_startymd ASC "
        ' n drops the first element and writes each remaining value's last digit, so {0, 3, 12, 5}
        ' gives "325".
        Dim n As Func(Of Integer(), String) = Function(a) String.Concat(a.Skip(1).Select(Function(v) CStr(v Mod 10)))
        ErrorTableCreate()

        With sprIbList.Sheets(0)
            ' Setting RowCount to 0 empties the list, so each call rebuilds it from scratch.
            .RowCount = 0
            For Each gR As DataRow In dt.Rows
                Application.DoEvents()
                ' Appending "" turns a DBNull column into "" before Trim, so a NULL never reaches
                ' a parameter.
                Dim ldl As DataTable = My_SELECT(myCon, sql, WSREC.DBDir, New With {.saup = Saup, .chart = Trim(gR("gi_chart") & ""),
                                                 .yuhyung = Trim(gR("gi_yuhyung") & ""), .ibymd = Trim(gR("gi_ibymd") & ""), .ym = Ym})
                ' With no assessment in the month, the error is keyed to the first day of Ym with
                ' blank jumin and room, and the patient gets no grid row.
                If ldl.Rows.Count = 0 Then
                    ErrorAdd(Saup, Trim(gR("gi_chart") & ""), Trim(gR("gi_yuhyung") & ""), Trim(gR("gi_ibymd") & ""), Ym & "01",
                             Trim(gR("gi_suname") & ""), "", "", "L001", "환자평가표가 없습니다.")
                    Continue For
                End If
                For Each dR As DataRow In ldl.Rows
                    ' The reset stops fields from the previous assessment leaking into this one
                    ' when LtcDRGRead leaves them unset.
                    PatientListClear(patList)
                    LtcDRGRead(dR, patList)
                    patList.ysCode = patList.Etc3
                    Dim ysMyung As String = ""
                    ' An empty code skips the fee lookup and gives a price of 0. The lookup fills
                    ' ysMyung, so an unknown code leaves it "" and is reported as L003.
                    Dim danga As Double = If(patList.ysCode = "", 0, ysDangaSeek(Saup, patList.ysCode, patList.Startymd, ysMyung))
                    If patList.ysCode = "" Then
                        ErrorAdd(patList, "L002", "환자분류 수가코드가 없습니다.")
                    ElseIf ysMyung = "" Then
                        ErrorAdd(patList, "L003", patList.ysCode & " 수가코드가 등록되지 않았습니다.")
                    End If
                    ' This check runs after the fee-code checks, so the fee-code error comes first
                    ' for an assessment that has both.
                    If Len(patList.Jumin) <> 13 Then ErrorAdd(patList, "L004", "주민번호가 잘못되었습니다.")

                    ' A row is added even after errors above, so the list and the error sheet can
                    ' both show the same assessment.
                    Dim r As Integer = .RowCount
                    .RowCount = r + 1
                    .Cells(r, 0).Value = patList.Chart
                    .Cells(r, 1).Value = CodeMyungSeek("유형", patList.Yuhyung, False, "", False)
                    .Cells(r, 2).Value = patList.Suname
                    .Cells(r, 3).Value = patList.Sex
                    .Cells(r, 4).Value = patList.Nai
                    .Cells(r, 5).Value = patList.Byungsil
                    .Cells(r, 6).Value = Format(Val(patList.Startymd), "0000-00-00")
                    .Cells(r, 7).Value = Format(Val(patList.Ibymd), "0000-00-00")
                    ' Only the first seven characters are shown: "1234567" becomes
                    ' "123456-7******".
                    .Cells(r, 8).Value = Format(Val(Strings.Left(patList.Jumin, 7)), "000000-0") & "******"
                    .Cells(r, 9).Value = patList.Saup
                    .Cells(r, 10).Value = newADLGaesan(patList.D(5), patList.D(6), patList.D(8), patList.D(10))
                    .Cells(r, 11).Value = patList.ysCode
                    .Cells(r, 12).Value = ysMyung
                    .Cells(r, 13).Value = danga
                    ' Submit line: fixed width in the order institution code, patient, assessment
                    ' date, assessment items (A~K) (KS C 5601 bytes).
                    With patList
                        ' Format pads numbers to a fixed width, so a bpHigh of 95 becomes "095".
                        ' C5 contributes the first character of each element after index 0.
                        sprIbList.Sheets(0).Cells(r, 14).Value = HLeft(yoyangkiho, 8) & HLeft(.Suname, 20) & HLeft(.Jumin, 13) & HLeft(.FIbymd, 8) &
                            HLeft(.Startymd, 8) & HLeft(.Gubun, 1) & HLeft(.Ymd, 8) & HLeft(.Stay, 1) & HLeft(.Career, 1) &
                            Format(.bpHigh, "000") & Format(.bpLow, "000") & Format(.B1, "0") & HLeft(.B2, 1) &
                            HLeft(.C1, 1) & HLeft(.C2, 1) & HLeft(.C3, 1) & HLeft(.C4, 1) & String.Concat(.C5.Skip(1).Select(Function(v) HLeft(v, 1))) &
                            HLeft(.C6_a, 1) & Format(.C6_b1, "00") & HLeft(.C6_b2, 1) & n(.D) & Format(.D11, "0") &
                            Format(.D12_a, "0") & Format(.D12_b, "0") & Format(.D12_c, "0") & Format(.E1, "0") & Format(.E2, "0") & n(.E3) &
                            n(.F1) & HLeft(.F1_a1_a, 1) & Format(.F1_a1_b1, "00") & Format(.F1_a1_b2, "00") & HLeft(.F1_a2_a, 1) &
                            Format(.F1_a2_b1, "000.0") & HLeft(.F1_a2_b2, 1) & n(.F2) & n(.G1) & n(.G2) & Format(.G3_a, "0") & Format(.G3_b, "0") &
                            Format(.G4, "0") & Format(.H1, "0") & Format(.H21_a, "0") & Format(.H21_b1, "000.0") & HLeft(.H21_b2, 1) &
                            Format(.H22, "0") & Format(.H3_a, "0") & Format(.H3_b, "0") & HLeft(.H4_a, 1) & HLeft(.H4_b, 1) & n(.I1_a) & n(.I1_b) &
                            Format(.I2_a, "0") & HLeft(.I2_b, 1) & Format(.I3, "0") & n(.I4) & Format(.I4_b1, "00") & Format(.I4_b2, "00") &
                            n(.I5) & Format(.I5_d1, "00") & Format(.I5_d2, "00") & Format(.I5_e1, "00") & Format(.I5_e2, "00") &
                            Format(.J1, "0") & n(.K1) & Format(.K2, "0") & HLeft(.ysCode, 5)
                    End With
                    .Cells(r, 15).Value = patList.Yuhyung
                Next
            Next
        End With
        ' The error sheet is loaded only after every claim row has been processed, so it includes
        ' both missing-assessment errors and per-assessment errors.
        ldrgErrorListLoad()
    End Sub

    Private Sub ErrorAdd(ByVal p As PatientList, ByVal Code As String, ByVal Name As String)
        ' The patient's own fields fill the error row, so its start date is the assessment's start
        ' date rather than the first of the month.
        ErrorAdd(p.Saup, p.Chart, p.Yuhyung, p.Ibymd, p.Startymd, p.Suname, p.Jumin, p.Byungsil, Code, Name)
    End Sub

    ''' <summary>Keeps one error per assessment (the first one found).</summary>
    Private Sub ErrorAdd(Saup As String, Chart As String, Yuhyung As String, Ibymd As String, Startymd As String,
                         Suname As String, Jumin As String, Byungsil As String, Code As String, Name As String)
        ' Each @ parameter takes its value from the anonymous-type property of the same name, and
        ' the row is written to the "test" database.
        My_EXECUTE(myCon, " INSERT IGNORE INTO ldrgerror ( le_saup, le_chart, le_yuhyung, le_ibymd, le_startymd, le_suname, le_jumin, le_byungsil, le_code, le_name ) " &
                          " VALUES ( @Saup, @Chart, @Yuhyung, @Ibymd, @Startymd, @Suname, @Jumin, @Byungsil, @Code, @Name ) ", "test",
                   New With {Saup, Chart, Yuhyung, Ibymd, Startymd, Suname, Jumin, Byungsil, Code, Name})
    End Sub
End Class
