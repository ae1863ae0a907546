Imports cspCalculateStructure
Imports cspModCommon.modCommon
Imports cspChungGu.modChunggu
Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Lists the car-insurance rows with gt_sutak from 70 to 71, grouped by gt_saupkiho. For each
    ''' code that IlyunAdd_Han accepts, it saves a claim number, checks counts and builds that
    ''' code's file through V010JaboMaking_Han.
    ''' </summary>
    Private Sub V010JaboReady_Han(ByVal Yoyangkiho As String, ByRef ediEnding As Boolean)

        Dim dbLog As DataTable
        Dim ckStr As String
        Dim jaboGetGunsu As String
        Dim tmpKiho As String
        Dim chaSu As String

        ediEnding = False

        ckStr = " SELECT * FROM gt" & deR.dbGFile & "  "
        ckStr = ckStr & " WHERE gt_week = '" & deR.dbWeek & "' "
        ckStr = ckStr & " AND gt_saup = '" & deR.dbSaup & "' "
        ckStr = ckStr & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
        ckStr = ckStr & " AND gt_sutak >= '70' "
        ckStr = ckStr & " AND gt_sutak <= '71' "
        ' Compared as text, so a blank or "00" code keeps every gt_saupkiho, while a higher code
        ' limits the run to that one.
        If Trim(deR.dbJaboKiho) > "00" Then
            ckStr = ckStr & " AND gt_saupkiho = '" & deR.dbJaboKiho & "' "
        End If
        ckStr = ckStr & " ORDER BY gt_saupkiho ASC "

        dbLog = My_SELECT(myCon, ckStr, deR.dbGDbName)

        If dbLog.Rows.Count = 0 Then
            Call Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            dbLog = Nothing
            Exit Sub
        End If

        ' Written once, before the loop, for all codes in this run.
        Call ENCFileMaking(EDISendDir & "medlog.enc", deR.dbSiteID, deR.dbBuseoID, deR.dbTitle)

        For Each irow As DataRow In dbLog.Rows
            Application.DoEvents()
            ' Stopping here skips the final message and leaves ediEnding as already set.
            If _frmChungGu.subFormEnd = True Then
                Exit Sub
            End If

            tmpKiho = Trim(irow("gt_saupkiho") & "")

            If deR.dbGubun.ToUpper = "K" Then
                lblinfo.Text = "자동차보험 장기요양 EDI 준비작업-" & tmpKiho & "(" & brNameSeek("09" & tmpKiho) & ")"
            Else
                lblinfo.Text = "자동차보험 EDI 준비작업-" & tmpKiho & "(" & brNameSeek("09" & tmpKiho) & ")"
            End If

            ' Codes rejected here are skipped without changing ediEnding.
            If IlyunAdd_Han("07", tmpKiho) = True Then
                ErrLog2("ChungNoSave", False)
                Dim chasuR As New clsCalculateStructure.chasuRecord
                chaSu = ChungNoSave("07", tmpKiho, chasuR)
                ErrLog2("ChungNoSave==" & chaSu, False)

                jaboGetGunsu = GunsuCheck("07", tmpKiho)

                ' A first character of "N" marks failure, and the message starts at the third
                ' character. This stops all remaining codes too.
                If Strings.Left(jaboGetGunsu, 1) = "N" Then
                    Call Msg(Mid(jaboGetGunsu, 3), MessageBoxButtons.OK, 1, "")
                    dbLog = Nothing
                    Exit Sub
                End If


                ' CInt throws unless ChungNoSave returned numeric text.
                If V010JaboMaking_Han(CInt(chaSu), Yoyangkiho, tmpKiho) = False Then
                    dbLog = Nothing
                    Exit Sub
                End If


                ' One finished code is enough for the completion message, even if later codes are
                ' skipped.
                ediEnding = True
                chaSu = _frmChungGu.ChungNoRead()


            End If
        Next

        dbLog = Nothing

        If ediEnding = True Then
            Call Msg("EDI 준비작업이 완료되었습니다.!!!", MessageBoxButtons.OK, 1, "")
        Else
            Call Msg("EDI 준비작업이 실패하였습니다.!!!", MessageBoxButtons.OK, 1, "")
        End If

    End Sub

End Class
