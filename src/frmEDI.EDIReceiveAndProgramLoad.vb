' Menu selections on the EDI form are routed to actions here: programLoad and programLoad_sanjae
' map a numeric menu ID to a helper, a new form or an external executable. The ediType helpers
' share one pattern. An upper-cased type code picks between the 'H', 'Y' and default branches, and
' an installation check with Dir decides whether to launch a tool or show a message. N010FileRead
' reloads the acpR array from up to three files in edR.HIRAAcceptDIR and then calls jupsuUpdate.
' N0101JaboKihoSeek reads one column from the n0101 table by a four-part key.
Imports cspCalculate.cspEDI.ediF130
Imports cspRefInterface.RefNo1Interface
Imports cspModels
Imports cspModCommon

Imports DevExpress.XtraEditors.Filtering.Templates

Imports Newtonsoft.Json

Imports MySql.Data.MySqlClient


Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

    ''
    '' 심평원 LOG보내기 (청구수신까지 끝난데이타)
    ''
    Private Sub EDISendLog(ediType As String)

        ' UCase makes lower-case codes such as "h" or "y" match too; any other value, including an
        ' empty string, falls into Case Else.
        Select Case UCase(ediType)
            Case "H" '### 심평원
                ' Dir returns an empty string when nothing matches the path, so an empty result
                ' means the directory is missing and only a message is shown.
                If Dir(edR.HIRADir, FileAttribute.Directory) = "" Then
                    Call Msg("심평원 청구프로그램을 설치하시고 작업하세요.!!")
                Else
                    Call ProcStart(edR.HIRADir & "log.exe", "-update")
                End If

            Case "Y" '### EDI WEB

                ' The 'Y' branch checks for a file with the Normal attribute at KTDLLPath rather
                ' than a directory; the program it starts is still resolved under KTDir.
                If Dir(edR.KTDLLPath, FileAttribute.Normal) = "" Then
                    Call Msg("WEB EDI를 설치하시고 작업하세요.!!")
                Else
                    ' Shell starts the program with the mode argument "4" inside the command
                    ' string and returns without waiting for it to finish.
                    Shell(edR.KTDir & "ui\bin\sendui.exe 4", AppWinStyle.NormalFocus)

                End If
            Case Else
                If Dir(edR.KTDir, FileAttribute.Directory) = "" Then
                    Call Msg("KT EDI(VAN)를 설치하시고 작업하세요.!!")
                Else
                    Shell(edR.KTDir & "ui\bin\sendui.exe 4", AppWinStyle.NormalFocus)
                End If
        End Select

    End Sub


    ''' <summary>
    ''' Uses the same three-way dispatch as EDISendLog; 'H' starts ntcrcvui.exe, 'Y' hands off to
    ''' WebediOpen(3), and the default starts rcvui.exe in mode 1.
    ''' </summary>
    Private Sub EDIReceive(ediType As String)

        Select Case UCase(ediType)
            Case "H" '### 심평원
                If Dir(edR.HIRADir, FileAttribute.Directory) = "" Then
                    Call Msg("심평원 청구프로그램을 설치하시고 작업하세요.!!")
                Else
                    ProcStart(edR.HIRADir & "ntcrcvui.exe", "-update")

                End If
            Case "Y" '### EDI WEB
                If Dir(edR.KTDLLPath, FileAttribute.Normal) = "" Then
                    Call Msg("WEB EDI를 설치하시고 작업하세요.!!")
                Else
                    ' ChDir changes the process-wide current directory and nothing here restores
                    ' it, so later relative paths anywhere in the application resolve against
                    ' KTWEBDir.
                    ChDir(edR.KTWEBDir)
                    Call WebediOpen(3)

                End If

            Case Else
                If Dir(edR.KTDir, FileAttribute.Directory) = "" Then
                    Call Msg("KT EDI(VAN)를 설치하시고 작업하세요.!!")
                Else
                    Shell(edR.KTDir & "ui\bin\rcvui.exe 1", AppWinStyle.NormalFocus)
                End If

        End Select

    End Sub
    ''' <summary>
    ''' Mirrors EDIReceive; only the 'H' executable (ntcgenui.exe) and the default mode argument (2
    ''' instead of 1) differ, and the 'Y' branch is identical.
    ''' </summary>
    Private Sub EDIReceiveConv(ediType As String)
        Select Case UCase(ediType)
            Case "H" '### 심평원
                If Dir(edR.HIRADir, FileAttribute.Directory) = "" Then
                    Call Msg("심평원 청구프로그램을 설치하시고 작업하세요.!!")
                Else
                    ProcStart(edR.HIRADir & "ntcgenui.exe", "-update")

                End If
            Case "Y" '### EDI WEB
                If Dir(edR.KTDLLPath, FileAttribute.Normal) = "" Then
                    Call Msg("WEB EDI를 설치하시고 작업하세요.!!")
                Else
                    ChDir(edR.KTWEBDir)
                    Call WebediOpen(3)
                End If
            Case Else
                If Dir(edR.KTDir, FileAttribute.Directory) = "" Then

                    Call Msg("KT EDI(VAN)를 설치하시고 작업하세요.!!")
                Else
                    Shell(edR.KTDir & "ui\bin\rcvui.exe 2", AppWinStyle.NormalFocus)
                End If
        End Select
    End Sub
    ''
    '' 청구수신보내기 (청구수신까지 끝난데이타)
    ''
    Private Sub EDIReceiveLog(ediType As String)

        ' The 'H' branch starts the same log.exe with "-update" as EDISendLog; the 'Y' and default
        ' branches both run rcvui.exe in mode 4 from KTDir.
        Select Case UCase(ediType)
            Case "H" '### 심평원
                If Dir(edR.HIRADir, FileAttribute.Directory) = "" Then
                    Call Msg("심평원 청구프로그램을 설치하시고 작업하세요.!!")
                Else
                    Call ProcStart(edR.HIRADir & "log.exe", "-update")
                End If
            Case "Y" '### EDI WEB

                If Dir(edR.KTDLLPath, FileAttribute.Normal) = "" Then
                    Call Msg("WEB EDI를 설치하시고 작업하세요.!!")
                Else
                    Shell(edR.KTDir & "ui\bin\rcvui.exe 4", AppWinStyle.NormalFocus)
                End If
            Case Else
                If Dir(edR.KTDir, FileAttribute.Directory) = "" Then
                    Call Msg("KT EDI(VAN)를 설치하시고 작업하세요.!!")
                Else
                    Shell(edR.KTDir & "ui\bin\rcvui.exe 4", AppWinStyle.NormalFocus)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' tpID selects the action. 31xx and 32xx pass WSREC.DDDir as the type code, 5xxx hard-codes
    ''' "H", 33xx–37xx and 54xx open forms, and 8xxx starts configuration tools. An ID with no Case
    ''' only updates the title.
    ''' </summary>
    Public Sub programLoad(tpID As Long, Optional tpCaption As String = "")

        ' The title panel is set before dispatch, so it changes even for IDs that do nothing else.
        picImg.Visible = True
        pnlTitle.Visible = True
        lblTitle.Text = "EDI 송수신"

        Select Case tpID
            Case 3101
                ' WSREC.DDDir is used as the ediType code, e.g. a value of "y" becomes "Y" in the
                ' helper and selects the web branch.
                Call EDIConv(WSREC.DDDir)
            Case 3102
                Call EDIConvSend(WSREC.DDDir)
            Case 3103
                Call EDISend(WSREC.DDDir)
            Case 3104
                Call EDIMappingError(WSREC.DDDir)
            Case 3105
                Call EDIConvError(WSREC.DDDir)
            Case 3106
                Call EDISendLog(WSREC.DDDir)

            Case 3201
                Call EDIReceive(WSREC.DDDir)
            Case 3202
                Call EDIReceiveConv(WSREC.DDDir)
            Case 3203
                Call EDIReceiveLog(WSREC.DDDir)

            ' The form gets its Seosik code and firstSetting runs before Show, so the form is
            ' configured before it appears.
            Case 3301
                Dim objEdiJ As frmEDIJaeryo = New frmEDIJaeryo With {
                    .Seosik = "H060"
                }
                objEdiJ.firstSetting()
                objEdiJ.Show()



            Case 3302
                Dim frm = New frmSelfSingo
                frm.Show()

            ' These IDs match a Case on purpose but perform no action beyond the title update
            ' above.
            Case 3303, 3304


            Case 3401
                ' SamFileRead runs to completion before the form is created, so the form opens
                ' only after that call returns.
                Call SamFileRead()

                Dim objEdiA As frmEDIAccept = New frmEDIAccept()
                objEdiA.Show()


            Case 3402
                Call SamFileRead()

                ' The claim review forms receive this form's _frmChungGu reference through their
                ' constructors.
                Dim objEdiB As frmEDIBohumSimsa = New frmEDIBohumSimsa(Me._frmChungGu)
                objEdiB.Show()


            Case 3403
                Call SamFileRead()

                Dim objEdiC As frmEDIBohoSimsa = New frmEDIBohoSimsa(Me._frmChungGu)
                objEdiC.Show()


            Case 3404
                Call SamFileRead()

                ' Each Case block is its own scope, so processMF and objEdiJ can be declared again
                ' in later cases without conflict.
                Dim processMF As String
                ' The user ID follows the executable after a space as its command-line argument,
                ' e.g. ID "A01" gives BasePath & "\PrjSuchong.exe A01".
                processMF = BasePath + "\PrjSuchong.exe " & cUsrR.ID
                Shell(processMF, AppWinStyle.NormalFocus)

            Case 3405
                Call SamFileRead()

                Dim objEdiB As frmEDISutakSimsa = New frmEDISutakSimsa()
                objEdiB.Show()


            Case 3406
                Call SamFileRead()

                Dim objEdiBA As frmEDISutakAddSimsa = New frmEDISutakAddSimsa()
                objEdiBA.Show()


            Case 3501
                Call SamFileRead()

                Dim processMF As String
                processMF = BasePath + "\PrjBowanyo.exe " & cUsrR.ID
                Shell(processMF, AppWinStyle.NormalFocus)


            Case 3502
                Call SamFileRead()

                Dim processMF As String
                processMF = BasePath + "\PrjBowanJe.exe " & cUsrR.ID
                Shell(processMF, AppWinStyle.NormalFocus)


            Case 3601
                Call SamFileRead()  '### 보험심사 조회

                Dim objEdiD As frmEDIBohumJungsan = New frmEDIBohumJungsan()
                objEdiD.Show()


            Case 3602
                Call SamFileRead()  '### 보호심사 조회

                Dim objEdiE As frmEDIBohoJungsan = New frmEDIBohoJungsan()
                objEdiE.Show()


            Case 3603
                Call SamFileRead()  '### 수탁심사 조회

                Dim objEdiF As frmEDISutakJungsan = New frmEDISutakJungsan()
                objEdiF.Show()


            Case 3701
                Call SamFileRead() '### 진료비본인부담예비심사신청서
                ' IDs 3701–3703 share frmEDIDecisionReport and differ only in the Seosik code
                ' passed in: F130, F140 or F150.
                Dim objEdiG As frmEDIDecisionReport = New frmEDIDecisionReport With {
                    .Seosik = "F130"
                }
                objEdiG.Show()
            Case 3702
                Call SamFileRead() '### 요양비등예비심사신청서
                Dim objEdiH As frmEDIDecisionReport = New frmEDIDecisionReport With {
                    .Seosik = "F140"
                }
                objEdiH.Show()
            Case 3703
                Call SamFileRead() '### 이의신청서
                Dim objEdi As frmEDIDecisionReport = New frmEDIDecisionReport With {
                    .Seosik = "F150"
                }
                objEdi.Show()

            ' IDs 5101–5203 repeat the 31xx/32xx actions but always take the "H" branch, whatever
            ' WSREC.DDDir holds.
            Case 5101
                Call EDIConv("H")
            Case 5102
                Call EDIConvSend("H")
            Case 5103
                Call EDISend("H")
            Case 5104
                Call EDIMappingError("H")
            Case 5105
                Call EDIConvError("H")
            Case 5106
                Call EDISendLog("H")

            Case 5201
                Call EDIReceive("H")
            Case 5202
                Call EDIReceiveConv("H")
            Case 5203
                Call EDIReceiveLog("H")
            Case 5301
                Dim objEdiJ As frmEDIJaeryo = New frmEDIJaeryo With {
                    .Seosik = "C060"
                }
                objEdiJ.firstSetting()
                objEdiJ.Show()

            Case 5303
                Dim objEdiJ As frmEDICostComputation = New frmEDICostComputation With {
                    .Seosik = "C100"
                }
                objEdiJ.firstSetting()
                objEdiJ.Show()
            ' ID 5304 matches but does nothing.
            Case 5304

            Case 5401
                Call SamFileRead()

                Dim objEdiJ As frmEDICARAccept = New frmEDICARAccept()
                objEdiJ.Show()

            Case 5402
                Call SamFileRead()

                Dim objEdiJ As frmEDICARResult = New frmEDICARResult()
                objEdiJ.Show()

            Case 5403
                Call SamFileRead()
                ' IDs 5403 and 5404 share frmEDICARDecision with Seosik N130 or N150.
                Dim frm5403 As frmEDICARDecision = New frmEDICARDecision With {
                    .Seosik = "N130"
                }
                frm5403.Show()

            Case 5404
                Call SamFileRead()
                Dim frm5404 As frmEDICARDecision = New frmEDICARDecision With {
                    .Seosik = "N150"
                }
                frm5404.Show()

            Case 6001
                Dim frmF As frmSimsaList = New frmSimsaList()
                frmF.Show()

            Case 6002
                Dim frmT As frmSimsaTotal = New frmSimsaTotal()
                frmT.Show()
            Case 8001
                ' The 8xxx tools are started from KTDir with no installation check; Shell raises
                ' an exception if the file cannot be found.
                Call Shell(edR.KTDir & "ui\bin\config.exe", vbNormalFocus)
            Case 8002
                Shell(edR.KTDir & "ui\bin\confui.exe 1", vbNormalFocus)
            Case 8003
                Shell(edR.KTDir & "ui\bin\confui.exe 2", vbNormalFocus)

            Case 8004
                Call Shell(edR.KTDir & "ui\bin\truiver.exe", vbNormalFocus)

        End Select

        Exit Sub

    End Sub


    '' sanjae

    Public Sub programLoad_sanjae(tpID As Long, Optional tpCaption As String = "")


        ' The title is set before the directory is derived, so it changes for every tpID.
        picImg.Visible = True
        pnlTitle.Visible = True
        lblTitle.Text = "산재 EDI 송수신"


        ' The base directory is EdiSendDir with "TR\GEN_IN\" removed, e.g. "C:\EDI\TR\GEN_IN\"
        ' becomes "C:\EDI\". Replace compares case-sensitively by default, and a path without that
        ' text is kept as it is before "ui\bin\" is appended.
        Dim tmpSamDir As String = Replace(Trim(WSREC.EdiSendDir), "TR\GEN_IN\", "")

        Dim NowDir As String
        Dim strWin As String
        Dim strLinuxDLL As String

        ' KichoDir is compared case-insensitively; only "Y" selects the web branch, and every
        ' other value uses the direct executable launches below.
        If UCase(WSREC.KichoDir) = "Y" Then

            NowDir = tmpSamDir + "ui\bin\"
            strLinuxDLL = tmpSamDir + "ui\bin\" + "WKTITCP.DLL"

            Select Case tpID


                Case 9101
                    ' Appending "" turns a Nothing path into an empty string before Dir checks
                    ' that the DLL file exists; if it is missing, a message is shown and the
                    ' method exits.
                    If Dir(strLinuxDLL & "", FileAttribute.Normal) = "" Then
                        Call Msg("WEB EDI를 설치하시고 작업하세요.!!")
                        Exit Sub
                    Else
                        ' Before the web tool opens, the files under APPPATH\HIRAEDI\SEND\ are
                        ' copied into EdiSendDir, and 9101 and 9102 do exactly the same.
                        Call SAMFileCopy(APPPATH & "\HIRAEDI\SEND\", WSREC.EdiSendDir, False)
                        ' The current directory moves to ui\bin under the base directory and stays
                        ' there after WebediOpen returns.
                        ChDir(NowDir)
                        Call WebediOpen(0)
                    End If

                Case 9102
                    If Dir(strLinuxDLL & "", FileAttribute.Normal) = "" Then
                        Call Msg("WEB EDI를 설치하시고 작업하세요.!!")
                        Exit Sub
                    Else

                        Call SAMFileCopy(APPPATH & "\HIRAEDI\SEND\", WSREC.EdiSendDir, False)
                        ChDir(NowDir)
                        Call WebediOpen(0)
                    End If
                Case 9103
                    If Dir(strLinuxDLL & "", FileAttribute.Normal) = "" Then
                        Call Msg("WEB EDI를 설치하시고 작업하세요.!!")
                        Exit Sub
                    Else
                        ChDir(NowDir)
                        ' ID 9103 opens WebediOpen in mode 1 without copying files first.
                        Call WebediOpen(1)
                    End If
                Case 9201
                    If Dir(strLinuxDLL & "", FileAttribute.Normal) = "" Then
                        Call Msg("WEB EDI를 설치하시고 작업하세요.!!")
                        Exit Sub
                    Else
                        ChDir(NowDir)
                        ' IDs 9201 and 9202 both open WebediOpen in mode 3.
                        Call WebediOpen(3)
                    End If
                Case 9202
                    If Dir(strLinuxDLL & "", FileAttribute.Normal) = "" Then
                        Call Msg("WEB EDI를 설치하시고 작업하세요.!!")
                        Exit Sub
                    Else
                        ChDir(NowDir)
                        Call WebediOpen(3)

                    End If

                ' These IDs match but do nothing in the web branch.
                Case 9301, 9302, 9303
                Case 9401, 9402, 9403, 9404, 9405, 9406
                Case 9501
                    ' Process.Start has no existence check here; a missing executable makes it
                    ' raise an exception.
                    Call System.Diagnostics.Process.Start(tmpSamDir + "ui\bin\config.exe")
                Case 9502
                    Call System.Diagnostics.Process.Start(tmpSamDir + "ui\bin\confui.exe", "1")
                Case 9503
                    Call System.Diagnostics.Process.Start(tmpSamDir + "ui\bin\confui.exe", "2")
                Case 9504
                    Call System.Diagnostics.Process.Start(tmpSamDir + "ui\bin\truiver.exe")

            End Select

        Else

            ' The non-web branch has no installation check. IDs 9202 and 9406 are not listed, so
            ' they do nothing here.
            Select Case tpID

                Case 9101, 9102
                Case 9103
                    System.Diagnostics.Process.Start(tmpSamDir + "ui\bin\sendui.exe", "1")
                Case 9104
                    System.Diagnostics.Process.Start(tmpSamDir + "ui\bin\senderr.exe")
                Case 9105
                    System.Diagnostics.Process.Start(tmpSamDir + "ui\bin\sendui.exe", "3")
                Case 9106
                    System.Diagnostics.Process.Start(tmpSamDir + "ui\bin\sendui.exe", "4")
                Case 9201
                    ' 9201 and 9203 build a ProcessStartInfo to set the arguments and a Normal
                    ' window style; they start rcvui.exe in mode 1 or 4.
                    Dim process As New System.Diagnostics.ProcessStartInfo
                    process = New ProcessStartInfo(tmpSamDir + "ui\bin\rcvui.exe")
                    process.Arguments = "1"
                    process.WindowStyle = ProcessWindowStyle.Normal
                    System.Diagnostics.Process.Start(process)
                Case 9203
                    Dim process As New System.Diagnostics.ProcessStartInfo
                    process = New ProcessStartInfo(tmpSamDir + "ui\bin\rcvui.exe")
                    process.Arguments = "4"
                    process.WindowStyle = ProcessWindowStyle.Normal
                    System.Diagnostics.Process.Start(process)

                Case 9301, 9302, 9303
                Case 9401, 9402, 9403, 9404, 9405
                Case 9501
                    Call System.Diagnostics.Process.Start(tmpSamDir + "ui\bin\config.exe")
                Case 9502
                    Call System.Diagnostics.Process.Start(tmpSamDir + "ui\bin\confui.exe", "1")
                Case 9503
                    Call System.Diagnostics.Process.Start(tmpSamDir + "ui\bin\confui.exe", "2")
                Case 9504
                    Call System.Diagnostics.Process.Start(tmpSamDir + "ui\bin\truiver.exe")

            End Select

        End If

    End Sub


    ''
    '' N010 엑셀업로드파일의 레이아웃
    ''
    Private Sub N010FileRead()

        ' acpR is cleared, and ReDim Preserve on Nothing then creates a fresh one-element array,
        ' so earlier contents never carry over.
        acpR = Nothing
        ReDim Preserve acpR(0)

        Dim smPath As String

        ' The file name is appended directly, so HIRAAcceptDIR must end with a separator, e.g.
        ' "C:\ACC\" gives "C:\ACC\N010.1".
        smPath = Trim(edR.HIRAAcceptDIR) + "N010.1"
        ' N010.2 and N010.3 are read only if N010.1 loads. Their own results gate nothing, and
        ' jupsuUpdate runs even if either of them fails.
        If samFileLoad(smPath, "N0101") = True Then

            smPath = Trim(edR.HIRAAcceptDIR) + "N010.2"
            If samFileLoad(smPath, "N0102") = True Then

            End If

            smPath = Trim(edR.HIRAAcceptDIR) + "N010.3"
            If samFileLoad(smPath, "N0103") = True Then

            End If
            Call jupsuUpdate()

        End If

        Exit Sub

    End Sub


    ''' <summary>
    ''' Returns the trimmed n0101_jabokiho of a row matching all four keys, or "" when none matches.
    ''' With no declared return type the result is Object.
    ''' </summary>
    Private Function N0101JaboKihoSeek(acIndex As String, acDate As String, acNumber As String, ChungguNO As String)

        Const cJobName = "자보번호가져오기"

        Dim sSql As String

        sSql = " SELECT * FROM n0101 "
        ' Appending "" turns Nothing into an empty string, and EscapeString escapes quotes before
        ' each value is placed inside single quotes.
        sSql = sSql & vbCrLf & " WHERE n0101_acindex = '" & MySqlHelper.EscapeString(acIndex & "") & "' "
        sSql = sSql & vbCrLf & " AND n0101_acdate = '" & MySqlHelper.EscapeString(acDate & "") & "' "
        sSql = sSql & vbCrLf & " AND n0101_acnumber = '" & MySqlHelper.EscapeString(acNumber & "") & "' "
        sSql = sSql & vbCrLf & " AND n0101_chungguno = '" & MySqlHelper.EscapeString(ChungguNO & "") & "' "

        Dim dt As DataTable = My_SELECT(myCon, sSql, "")

        ' No match gives an empty string; when several rows match, the first row in the table's
        ' order is used, since the query has no ORDER BY.
        If dt.Rows.Count = 0 Then
            N0101JaboKihoSeek = ""
            Exit Function
        End If

        '-----------------------------------------------------------------------
        N0101JaboKihoSeek = Trim(dt.Select()(0)("n0101_jabokiho") & "")
        '-----------------------------------------------------------------------
        dt = Nothing

    End Function


End Class
