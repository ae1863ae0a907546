Option Strict Off
Option Explicit On

Imports cspModCommon
Imports braneTec.modChunggu

Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each matching total record is written into a detail form. A yuhyung value of 4, 5 or 7 is
    ''' mapped through a row-seek function to sheet 0, 1 or 2. A value of 8 is handed to the Sanjae
    ''' routines, which write sheet 3. When deR.dbYh is "Y" the target is frmDetail_Y; otherwise it
    ''' is frmDetail_H.
    ''' </summary>
    Private Sub gnTotalRead()
        Dim dt As DataTable
        Dim qry As String = " SELECT gn_hcode, gn_mcode, gn_haesu, gn_chongto, gn_kumak1, gn_kumak2, gn_etc1, gn_etc2, gn_ehcode, gn_emcode FROM gn" & deR.dbGFile & " "
        qry = qry & vbCrLf & " WHERE gn_saup = '" & SqlText(deR.dbSaup) & "' "
        qry = qry & vbCrLf & " AND gn_weibgu = '" & SqlText(deR.dbWeibgu) & "' "
        qry = qry & vbCrLf & " AND gn_chart = '" & SqlText(gData.Chart) & "' "
        qry = qry & vbCrLf & " AND gn_yuhyung = '" & SqlText(gData.Yuhyung) & "' "
        qry = qry & vbCrLf & " AND gn_ackgubun = '" & SqlText(gData.ackGubun) & "' "
        qry = qry & vbCrLf & " AND gn_gidup = " & gData.giDup & " "
        qry = qry & vbCrLf & " AND gn_yakgu <> '0' "

        ' Only weibgu "2" adds a week filter. Any other weibgu reads every gn_week.
        If deR.dbWeibgu = "2" Then
            qry = qry & vbCrLf & " AND gn_week = '" & SqlText(deR.dbWeek) & "' "
        End If

        '일단 미결사업은 전체가 보건만존재
        If UCase(deR.dbGubun) = "N" Then
            qry = qry & vbCrLf & " AND gn_hcode = '19' "
        End If

        ' The sort fixes the order of writes. When several records map to the same cell, the write
        ' from the record that sorts last is made last.
        qry = qry & vbCrLf & " ORDER BY gn_hcode ASC, gn_mcode ASC, gn_dup ASC "
        dt = My_SELECT(myCon, qry, deR.dbGDbName)
        ' With no rows, the method returns before DetailClear, so the sheets keep whatever values
        ' they already had.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        ' The clear happens once, after data is known to exist and before any record is written.
        DetailClear()

        For Each r As DataRow In dt.Rows
            Dim mCode As String
            Dim hCode As String
            Dim eHcode As String
            Dim eMcode As String
            Dim etc1 As String
            Dim etc2 As String
            Dim row As Long
            Dim haesu As Double
            Dim chongto As Integer
            Dim Kumak1 As Double
            Dim Kumak2 As Double
            Dim LastKumak As Double

            ' DoEvents runs on each record, so other form events can be handled between writes
            ' while the loop is still running.
            Application.DoEvents()

            hCode = Trim(r("gn_hcode") & "")
            mCode = Trim(r("gn_mcode") & "")
            etc1 = Trim(r("gn_etc1") & "")
            etc2 = Trim(r("gn_etc2") & "")
            eHcode = Trim(r("gn_ehcode") & "")
            eMcode = Trim(r("gn_emcode") & "")
            haesu = r("gn_haesu")
            chongto = r("gn_chongto")
            Kumak1 = r("gn_kumak1")
            Kumak2 = r("gn_kumak2")

            ' The count written to column 2 is the product of the two columns. For example, haesu
            ' 3 and chongto 2 give 6.
            haesu = haesu * chongto

            Select Case UCase(eHcode)
                Case Is = "L"
                    ' This is a string comparison, not a numeric one. For example, "5" counts as
                    ' at least "40" because "5" is greater than "4", while "100" does not. Skipped
                    ' records write nothing on any sheet.
                    If Trim(eMcode) >= "40" Then
                        '노건단보건노인
                        Continue For
                    End If
            End Select

            ' The sheet is chosen from deR.dbYuhyung, while the query filters on gData.Yuhyung.
            ' Any value other than 4, 5, 7 or 8 writes nothing for the record.
            Select Case Val(deR.dbYuhyung)
                Case 4
                    If deR.dbYh.ToUpper = "Y" Then
                        row = gnRowSeekForBohum_Yang(hCode, mCode)
                        If row > -1 Then
                            ' With weibgu "1", a record mapped to row 12 of sheet 0 is skipped
                            ' entirely, including its count and Kumak2.
                            If deR.dbWeibgu = "1" And row = 12 Then
                            Else
                                ValueToSpread(frmDetail_Y.sprDetail.Sheets(0), row, 2, haesu)

                                Select Case UCase(eHcode)
                                    Case "09"
                                        ' The test uses mCode, not eMcode. Kumak1 is split so that
                                        ' the row gets Kumak1 / 1.1 and the row above gets the
                                        ' rest. For example, 1100 puts 1000 on the row and 100 on
                                        ' row - 1, so the row must be at least 1.
                                        If Trim(mCode) = "03" Then
                                            LastKumak = Kumak1 / 1.1
                                            ValueToSpread(frmDetail_Y.sprDetail.Sheets(0), row - 1, 4, Kumak1 - LastKumak)
                                            ValueToSpread(frmDetail_Y.sprDetail.Sheets(0), row, 4, LastKumak)
                                        Else
                                            ValueToSpread(frmDetail_Y.sprDetail.Sheets(0), row, 4, Kumak1)
                                        End If

                                    ' For ehcode T, eMcode 01 or 02 copies Kumak1 and Kumak2 onto
                                    ' row + 1 or row + 2, so those rows must exist below the
                                    ' seeked row.
                                    Case "T"
                                        ValueToSpread(frmDetail_Y.sprDetail.Sheets(0), row, 4, Kumak1)
                                        Select Case Trim(eMcode)
                                            Case "01"
                                                ValueToSpread(frmDetail_Y.sprDetail.Sheets(0), row + 1, 4, Kumak1)
                                                ValueToSpread(frmDetail_Y.sprDetail.Sheets(0), row + 1, 6, Kumak2)
                                            Case "02"
                                                ValueToSpread(frmDetail_Y.sprDetail.Sheets(0), row + 2, 4, Kumak1)
                                                ValueToSpread(frmDetail_Y.sprDetail.Sheets(0), row + 2, 6, Kumak2)
                                        End Select
                                        ValueToSpread(frmDetail_Y.sprDetail.Sheets(0), row, 4, Kumak1)

                                    ' This group handles the same cases as T and also eMcode 03,
                                    ' which writes to row + 3.
                                    Case "A", "B", "D", "E", "U", "V", "W"
                                        ValueToSpread(frmDetail_Y.sprDetail.Sheets(0), row, 4, Kumak1)
                                        Select Case Trim(eMcode)
                                            Case "01"
                                                ValueToSpread(frmDetail_Y.sprDetail.Sheets(0), row + 1, 4, Kumak1)
                                                ValueToSpread(frmDetail_Y.sprDetail.Sheets(0), row + 1, 6, Kumak2)
                                            Case "02"
                                                ValueToSpread(frmDetail_Y.sprDetail.Sheets(0), row + 2, 4, Kumak1)
                                                ValueToSpread(frmDetail_Y.sprDetail.Sheets(0), row + 2, 6, Kumak2)
                                            Case "03"
                                                ValueToSpread(frmDetail_Y.sprDetail.Sheets(0), row + 3, 4, Kumak1)
                                                ValueToSpread(frmDetail_Y.sprDetail.Sheets(0), row + 3, 6, Kumak2)
                                        End Select
                                    Case Else
                                        ValueToSpread(frmDetail_Y.sprDetail.Sheets(0), row, 4, Kumak1)
                                End Select

                                ' Column 6 gets Kumak2 for every category except hCode 01,
                                ' whatever branch wrote column 4.
                                If Trim(hCode) <> "01" Then
                                    ValueToSpread(frmDetail_Y.sprDetail.Sheets(0), row, 6, Kumak2)
                                End If
                            End If
                        End If
                    Else
                        ' The oriental lookup also takes etc2, so etc2 can affect which row is
                        ' chosen.
                        row = gnRowSeekForBohum_Han(hCode, mCode, etc2)
                        If row > -1 Then
                            ValueToSpread(frmDetail_H.sprDetail.Sheets(0), row, 2, haesu)
                            ValueToSpread(frmDetail_H.sprDetail.Sheets(0), row, 4, Kumak1)

                            If Trim(hCode) <> "01" Then
                                ValueToSpread(frmDetail_H.sprDetail.Sheets(0), row, 6, Kumak2)
                            End If
                        End If
                    End If

                Case 5
                    If deR.dbYh.ToUpper = "Y" Then
                        ' Case 5 mirrors case 4 on sheet 1, but it has no weibgu row-12 skip.
                        row = gnRowSeekForBoho_Yang(hCode, mCode)
                        If row > -1 Then
                            ValueToSpread(frmDetail_Y.sprDetail.Sheets(1), row, 2, haesu)

                            Select Case UCase(eHcode)
                                Case "09"
                                    If Trim(mCode) = "03" Then
                                        LastKumak = Kumak1 / 1.1
                                        ValueToSpread(frmDetail_Y.sprDetail.Sheets(1), row - 1, 4, Kumak1 - LastKumak)
                                        ValueToSpread(frmDetail_Y.sprDetail.Sheets(1), row, 4, LastKumak)
                                    Else
                                        ValueToSpread(frmDetail_Y.sprDetail.Sheets(1), row, 4, Kumak1)
                                    End If

                                Case "T"
                                    ValueToSpread(frmDetail_Y.sprDetail.Sheets(1), row, 4, Kumak1)
                                    Select Case Trim(eMcode)
                                        Case "01"
                                            ValueToSpread(frmDetail_Y.sprDetail.Sheets(1), row + 1, 4, Kumak1)
                                            ValueToSpread(frmDetail_Y.sprDetail.Sheets(1), row + 1, 6, Kumak2)
                                        Case "02"
                                            ValueToSpread(frmDetail_Y.sprDetail.Sheets(1), row + 2, 4, Kumak1)
                                            ValueToSpread(frmDetail_Y.sprDetail.Sheets(1), row + 2, 6, Kumak2)
                                    End Select
                                Case "A", "B", "D", "E", "U", "V", "W"
                                    ValueToSpread(frmDetail_Y.sprDetail.Sheets(1), row, 4, Kumak1)
                                    Select Case Trim(eMcode)
                                        Case "01"
                                            ValueToSpread(frmDetail_Y.sprDetail.Sheets(1), row + 1, 4, Kumak1)
                                            ValueToSpread(frmDetail_Y.sprDetail.Sheets(1), row + 1, 6, Kumak2)
                                        Case "02"
                                            ValueToSpread(frmDetail_Y.sprDetail.Sheets(1), row + 2, 4, Kumak1)
                                            ValueToSpread(frmDetail_Y.sprDetail.Sheets(1), row + 2, 6, Kumak2)
                                        Case "03"
                                            ValueToSpread(frmDetail_Y.sprDetail.Sheets(1), row + 3, 4, Kumak1)
                                            ValueToSpread(frmDetail_Y.sprDetail.Sheets(1), row + 3, 6, Kumak2)
                                    End Select
                                Case Else
                                    ValueToSpread(frmDetail_Y.sprDetail.Sheets(1), row, 4, Kumak1)
                            End Select

                            If Trim(hCode) <> "01" Then
                                ValueToSpread(frmDetail_Y.sprDetail.Sheets(1), row, 6, Kumak2)
                            End If
                        End If
                    Else
                        row = gnRowSeekForBoho_Han(hCode, mCode)
                        If row > -1 Then
                            ValueToSpread(frmDetail_H.sprDetail.Sheets(1), row, 2, haesu)
                            ValueToSpread(frmDetail_H.sprDetail.Sheets(1), row, 4, Kumak1)

                            If Trim(hCode) <> "01" Then
                                ValueToSpread(frmDetail_H.sprDetail.Sheets(1), row, 6, Kumak2)
                            End If
                        End If
                    End If

                Case 7
                    If deR.dbYh.ToUpper = "Y" Then
                        ' The ehcode and emcode are passed on, so they decide the row whenever
                        ' ehcode is non-blank. For items 02/07 and 02/08, the lookup itself also
                        ' refreshes row 14 of sheet 2 before these writes.
                        row = gnRowSeekForJabo_Yang(hCode, mCode, eHcode, eMcode)
                        If row > -1 Then
                            ValueToSpread(frmDetail_Y.sprDetail.Sheets(2), row, 2, haesu)
                            ValueToSpread(frmDetail_Y.sprDetail.Sheets(2), row, 4, Kumak1)
                            If Trim(hCode) <> "01" Then
                                ValueToSpread(frmDetail_Y.sprDetail.Sheets(2), row, 6, Kumak2)
                            End If
                        End If
                    Else
                        row = gnRowSeekForJabo_Han(hCode, mCode, eHcode, eMcode)
                        If row > -1 Then
                            ValueToSpread(frmDetail_H.sprDetail.Sheets(2), row, 2, haesu)
                            ValueToSpread(frmDetail_H.sprDetail.Sheets(2), row, 4, Kumak1)
                            If Trim(hCode) <> "01" Then
                                ValueToSpread(frmDetail_H.sprDetail.Sheets(2), row, 6, Kumak2)
                            End If
                        End If
                    End If

                ' The Sanjae routines write only amounts to column 3 of sheet 3. The count in
                ' haesu is never written for this case, and a pair that no branch matches leaves
                ' the sheet unchanged.
                Case 8 '산재보험
                    If deR.dbYh.ToUpper = "Y" Then
                        gnRowSeekForSanjae_Yang(hCode, mCode, Kumak1, Kumak2)
                    Else
                        ' The value passed here is the same trimmed text already held in etc2.
                        gnRowSeekForSanjae_Han(hCode, mCode, Trim(r("gn_etc2") & ""), Kumak1, Kumak2)
                    End If

            End Select
        Next
        dt = Nothing
    End Sub

End Class
