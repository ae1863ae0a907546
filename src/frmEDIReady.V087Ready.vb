Option Strict Off
Option Explicit On

Imports cspCalculateStructure.clsCalculateStructure
Imports cspModelsLibrary.clsCountModels
Imports cspModelsLibrary.clsDur

Imports System.Data.SqlClient

Imports cspModCommon.modCommon
Imports cspModCommon.modGlobal
Imports cspModCommon.modHelp
Imports cspModComSpread.modSpread
Imports cspModComSpread.ComSpdRtns
Imports cspModComSpread.ComSpdFtns
Imports cspModComRecord.modRecord
Imports cspModComRecord.ComRecFtns
Imports cspRefInterface.RefInterface
Imports cspDrawPrint.modPos


Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one fixed-field EDI claim file per claim type code, stepping cYuhyung from dbSYuhyung
    ''' up to dbEYuhyung. For each type with data it writes a header line, then for each patient an
    ''' A line followed by that patient's B, C, D and E lines, all starting with the same claim
    ''' number. ediEnding is cleared on entry and set after each type's file is closed, so the final
    ''' message and the caller's ByRef flag both show True once any type has finished.
    ''' </summary>
    Private Sub V087Ready(SAMVersion As String, Yoyangkiho As String, Optional ByRef ediEnding As Boolean = False)
        ' The progress bar is hidden only at the Chung5Exit label, which is reached after the type
        ' loop ends or through the diagnosis-limit jump.
        cBar.IsRunning = True
        cBar.Visible = True

        ediEnding = False

        Dim cYuhyung As String

        ' The type codes are two-digit strings compared as text. This orders them correctly as
        ' long as both bounds keep the "00" width produced by the Format calls below; for example
        ' "04" <= "05" holds, and the step after "05" is "06".
        cYuhyung = dbSYuhyung
        '자료검색
        Do While cYuhyung <= dbEYuhyung
            ' When IlyunAdd returns False the type gets no claim number and no file. If the
            ' skipped type is the last one the loop exits directly; otherwise the code advances
            ' the same way as at the loop bottom, e.g. "03" becomes "04".
            If IlyunAdd(cYuhyung, "") = False Then
                If Trim(cYuhyung) = Trim(dbEYuhyung) Then
                    Exit Do
                End If
                cYuhyung = Format(CInt(cYuhyung) + 1, "00")
                Continue Do
            End If

            ' ErrLog2 traces the claim-number step before and after the call, so a failure inside
            ' ChungNoSave can be located from the log.
            ErrLog2("ChungNoSave", False)

            Dim ChungB As ChasuRecord
            Dim ChungNo As String

            ' ChungNoSave supplies the claim number for this type and fills ChungB. The number is
            ' used both in the output file name and as the ChungguNO prefix of every line written
            ' for this type.
            ChungNo = ChungNoSave(cYuhyung, "", ChungB)

            ErrLog2("ChungNoSave==" & ChungNo, False)

            ' This block only sets the status label. The caption is chosen from the type code
            ' ("05" versus any other) and dbGubun, and dbGubun is upper-cased so lower-case flags
            ' match as well.
            If Trim(cYuhyung) = "05" Then
                If dbGubun.ToUpper = "L" Then
                    lblinfo.Text = "의료급여 장기요양정액 EDI 준비작업"
                ElseIf dbGubun.ToUpper = "C" Then
                    lblinfo.Text = "노숙자및외국인 EDI 준비작업"
                ElseIf dbGubun.ToUpper = "W" Then
                    lblinfo.Text = "의료급여 완화의료수가정액 EDI 준비작업"
                Else
                    lblinfo.Text = "의료급여 EDI 준비작업"
                End If
            Else
                If dbGubun.ToUpper = "L" Then
                    lblinfo.Text = "건강보험 장기요양정액 EDI 준비작업"
                ElseIf dbGubun.ToUpper = "M" Then
                    lblinfo.Text = "보훈(무자격자) EDI 준비작업"
                ElseIf dbGubun.ToUpper = "W" Then
                    lblinfo.Text = "건강보험 완화의료수가정액 EDI 준비작업"
                Else
                    lblinfo.Text = "건강보험 EDI 준비작업"
                End If
            End If

            Dim gCheck As String  '건수체크
            ' GunsuCheck returns a status string whose first character decides whether to go on.
            ' On "N" the text from the third character onward is shown, so a result shaped like
            ' "N:" followed by a message displays only the message. This ends the whole run, not
            ' just this type, before any claim file is opened for it.
            gCheck = GunsuCheck(cYuhyung, "")
            If Microsoft.VisualBasic.Left(gCheck, 1) = "N" Then
                Msg(Mid(gCheck, 3), MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

            ' medlog.enc is written into EDISendDir before each type's claim file, using the site,
            ' department and title settings.
            Call ENCFileMaking(EDISendDir + "medlog.enc", dbSiteID, dbBuseoID, dbTitle)

            Dim OldChunggu As String
            Dim tDoctorcnt As Double
            Dim tSililsu As Double
            Dim tChajisu As Double

            Dim sQry As String

            Dim tDs As DataTable
            Dim tDs2 As DataTable

            Dim tSangV086() As SangV086

            Dim j As Integer

            Dim tempIbymd As String

            Dim s As Integer

            Dim fileName As String
            Dim wWriteLine As IO.StreamWriter
            Dim k As Integer

            Dim wVersion As String

            Dim Chung1 As H010V087
            Dim Chung2 As AV087
            Dim Chung3 As BV086
            Dim Chung4 As CV086
            Dim Chung5 As DV082
            Dim Chung6 As EV065

            '관리번호기록
            tDoctorcnt = 0
            tSililsu = 0
            tChajisu = 0
            wVersion = ""
            ' Reads the staffing figures and the data version from the first gt row matching this
            ' week, business, weibgu and type. The gt_sutak range is built from the second digit
            ' of the type code, so "04" selects '40' through '41' as text. If no row matches, the
            ' counts stay 0 and wVersion stays empty. An empty version is below "087", so the
            ' treatment lines later take the code-mapping branch.
            sQry = " SELECT gt_doctorcnt, gt_sililsu, gt_chajisu, gt_version FROM gt" & dbGFile & "  "
            sQry = sQry & vbCrLf & " WHERE gt_week = '" & dbWeek & "' "
            sQry = sQry & vbCrLf & " AND gt_saup = '" & dbSaup & "' "
            sQry = sQry & vbCrLf & " AND gt_weibgu = '" & dbWeibgu & "' "
            sQry = sQry & vbCrLf & " AND gt_sutak >= '" & Mid(cYuhyung, 2, 1) & "0' "
            sQry = sQry & vbCrLf & " AND gt_sutak <= '" & Mid(cYuhyung, 2, 1) & "1' "

            tDs = My_SELECT(myCon, sQry, dbGDbName)
            If tDs.Rows.Count > 0 Then
                Dim gtRows() As DataRow = tDs.Select()
                ' DataRow column lookup ignores case, so "gt_Sililsu" reads the gt_sililsu column
                ' selected above.
                tDoctorcnt = gtRows(0)("gt_doctorcnt")
                tSililsu = gtRows(0)("gt_Sililsu")
                tChajisu = gtRows(0)("gt_chajisu")
                ' Appending "" turns a DBNull version into an empty string before Trim.
                wVersion = Trim(gtRows(0)("gt_version") & "")
            End If

            tDs = Nothing

            ' The three staffing counts are kept only when the type is not "05" and dbWeibgu is
            ' "2"; every other combination zeroes them. The header narrows this further to type
            ' "04" with a dbYm before its cutoff month.
            If Not (Trim(cYuhyung) <> "05" And Trim(dbWeibgu) = "2") Then
                tDoctorcnt = 0
                tSililsu = 0
                tChajisu = 0
            End If

            ' The file name is dbYm, then the claim number padded to four digits, then ".ghp".
            ' Claim number 7 gives the six-character month followed by "0007.ghp". Each type has
            ' its own claim number and therefore its own file.
            fileName = EDISendDir & Trim(dbYm) & Format(Val(ChungNo), "0000") & ".ghp"

            ' False opens the file for overwrite rather than append, so rerunning with the same
            ' claim number replaces the earlier file. Lines are encoded in the ks_c_5601-1987 code
            ' page.
            wWriteLine = New IO.StreamWriter(fileName, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

            ' From here on, the Finally block closes the writer on every exit. That includes the
            ' Exit Sub returns, the cancel checks and the GoTo to Chung5Exit below.
            Try

            ' Totals for the header. Each SUM adds the five per-group columns of one amount kind
            ' across all matching gt rows. The filter is the same week, business, weibgu and type
            ' filter used by the staffing query.
            sQry = " SELECT SUM(gt_noontoyak + gt_yultoyak + gt_aektoyak + gt_oldtoyak + gt_santoyak ) AS gttoyak, "
            sQry = sQry & vbCrLf & " SUM(gt_noonilsu + gt_yulilsu  + gt_aekilsu  + gt_oldilsu  + gt_sanilsu ) AS gtilsu, "
            sQry = sQry & vbCrLf & " SUM(gt_nooncnt  + gt_yulcnt   + gt_aekcnt   + gt_oldcnt   + gt_sancnt ) AS gtcnt, "
            sQry = sQry & vbCrLf & " SUM(gt_noonchong  + gt_yulchong + gt_aekchong + gt_oldchong + gt_sanchong ) AS gtchong, "
            sQry = sQry & vbCrLf & " SUM(gt_noonbon + gt_yulbon   + gt_aekbon   + gt_oldbon   + gt_sanbon ) AS gtbon, "
            sQry = sQry & vbCrLf & " SUM(gt_noonchung  + gt_yulchung + gt_aekchung + gt_oldchung + gt_sanchung ) AS gtchung, "
            sQry = sQry & vbCrLf & " SUM(gt_noonkikum  + gt_yulkikum + gt_aekkikum + gt_oldkikum + gt_sankikum ) AS gtkikum, "
            sQry = sQry & vbCrLf & " SUM(gt_sang) AS gtsang, "
            sQry = sQry & vbCrLf & " SUM(gt_chachung) AS gtchachung, "
            sQry = sQry & vbCrLf & " SUM(gt_chongkumak) AS gtchongkumak, "
            sQry = sQry & vbCrLf & " SUM(gt_bchung) AS gtbchung, SUM(gt_jiwon) AS gtjiwon, SUM(gt_achongkumak) AS gtachongkumak, SUM(gt_bhbonkumak) AS gtbhbonkumak, "
            sQry = sQry & vbCrLf & " SUM(gt_pchongkumak) AS gtpchongkumak, SUM(gt_pbonkumak) AS gtpbonkumak, SUM(gt_pchungkumak) AS gtpchungkumak, SUM(gt_pbchungkumak) AS gtpbchungkumak "
            sQry = sQry & vbCrLf & " FROM gt" & dbGFile & "  "
            sQry = sQry & vbCrLf & " WHERE gt_week = '" & dbWeek & "' "
            sQry = sQry & vbCrLf & " AND gt_saup = '" & dbSaup & "' "
            sQry = sQry & vbCrLf & " AND gt_weibgu = '" & dbWeibgu & "' "
            sQry = sQry & vbCrLf & " AND gt_sutak >= '" & Mid(cYuhyung, 2, 1) & "0' "
            sQry = sQry & vbCrLf & " AND gt_sutak <= '" & Mid(cYuhyung, 2, 1) & "1' "

            tDs = My_SELECT(myCon, sQry, dbGDbName)
            ' Without totals no header can be written, so the run stops for all remaining types.
            ' Both the explicit Close here and the Finally block run.
            If tDs.Rows.Count = 0 Then
                Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
                tDs = Nothing
                wWriteLine.Close()
                Exit Sub
            End If

            ' OldChunggu builds one output line. Every field is passed through HLeft with its
            ' record width, so the order of the appends and the widths together define the layout.
            ' Changing either one shifts every later field on the line.
            OldChunggu = ""

            ' Both version fields carry dbPVersion.
            Chung1.Version = dbPVersion
            OldChunggu = OldChunggu & HLeft(Chung1.Version, 3, False)

            Chung1.MVersion = dbPVersion
            OldChunggu = OldChunggu & HLeft(Chung1.MVersion, 3, False)

            ' ChungguNO is dbYm plus the four-digit claim number, ten characters for a
            ' six-character dbYm. The same value starts every A to E line below, tying them to
            ' this header.
            Chung1.ChungguNO = Trim(dbYm) & Format(Val(ChungNo), "0000")
            OldChunggu = OldChunggu & HLeft(Chung1.ChungguNO, 10, False)

            ' The header form number is H011 for type "05" and H010 for every other type.
            If Trim(cYuhyung) = "05" Then
                Chung1.Seosikno = "H011"
            Else
                Chung1.Seosikno = "H010"
            End If
            OldChunggu = OldChunggu & HLeft(Chung1.Seosikno, 4, False)

            Chung1.Yoyangkiho = Yoyangkiho
            OldChunggu = OldChunggu & HLeft(Chung1.Yoyangkiho, 8, False)

            Chung1.SusinSite = "1"
            OldChunggu = OldChunggu & HLeft(Chung1.SusinSite, 1, False)

            ' Insurance kind. For type "05", dbGubun "C" forces "9" and any other value uses the
            ' business record's Boho. For other types, "M" forces "7" and everything else gives
            ' "4". This is the only header field passed to HLeft with True as its third argument.
            If Trim(cYuhyung) = "05" Then
                If UCase(dbGubun) = "C" Then
                    Chung1.BohumGubun = "9"
                Else
                    Chung1.BohumGubun = WKSREC(dbSaup).Boho
                End If
            Else
                If UCase(dbGubun) = "M" Then
                    Chung1.BohumGubun = "7"
                Else
                    Chung1.BohumGubun = "4"
                End If
            End If

            OldChunggu = OldChunggu & HLeft(Chung1.BohumGubun, 1, True)

            Chung1.Chunggu = dbChunggu '청구구분
            ' A claim division of "0" is written as a single space.
            If Trim(Chung1.Chunggu) = "0" Then
                Chung1.Chunggu = Space(1)
            End If
            OldChunggu = OldChunggu & HLeft(Chung1.Chunggu, 1, False)

            Chung1.WeekDanwi = dbWeek
            OldChunggu = OldChunggu & HLeft(Chung1.WeekDanwi, 1, False)

            Chung1.JinryoGu = "1"
            OldChunggu = OldChunggu & HLeft(Chung1.JinryoGu, 1, False)

            Chung1.Jinryobunya = ""
            ' The treatment-field value is taken from dbDivision only when WSREC.HanLocalYn is
            ' set; otherwise the field is written empty.
            If WSREC.HanLocalYn = True Then
                Chung1.Jinryobunya = Trim(dbDivision)
            End If
            OldChunggu = OldChunggu & HLeft(Chung1.Jinryobunya, 1, False)

            ' Form type. With dbWeibgu "1": dbGubun "L" gives "A", "W" gives "B", and anything
            ' else gives "1". With any other dbWeibgu: "X" gives "C" and anything else gives "2".
            If Trim(dbWeibgu) = "1" Then
                If UCase(dbGubun) = "L" Then
                    Chung1.HyungTae = "A"
                ElseIf UCase(dbGubun) = "W" Then
                    Chung1.HyungTae = "B"
                Else
                    Chung1.HyungTae = "1"
                End If
            Else
                If UCase(dbGubun) = "X" Then
                    Chung1.HyungTae = "C"
                Else
                    Chung1.HyungTae = "2"
                End If
            End If

            OldChunggu = OldChunggu & HLeft(Chung1.HyungTae, 1, False)

            Chung1.Jinym = dbYm
            OldChunggu = OldChunggu & HLeft(Chung1.Jinym, 6, False)

            ' All totals come from the single aggregate row. Val then Format pads each one to
            ' twelve digits, so 1500 becomes "000000001500", and a fractional sum such as 1500.6
            ' is rounded by Format to "000000001501".
            Dim sumRows() As DataRow = tDs.Select()
            Chung1.Gensu = Format(Val(sumRows(0)("gtcnt")), "000000")
            OldChunggu = OldChunggu & HLeft(Chung1.Gensu, 6, False)

            Chung1.Chong = Format(Val(sumRows(0)("gtChong")), "000000000000")
            OldChunggu = OldChunggu & HLeft(Chung1.Chong, 12, False)

            Chung1.Bon = Format(Val(sumRows(0)("gtBon")), "000000000000")
            OldChunggu = OldChunggu & HLeft(Chung1.Bon, 12, False)

            Chung1.Sang = Format(Val(sumRows(0)("gtsang")), "000000000000")
            OldChunggu = OldChunggu & HLeft(Chung1.Sang, 12, False)

            Chung1.Chung = Format(Val(sumRows(0)("gtChung")), "000000000000")
            OldChunggu = OldChunggu & HLeft(Chung1.Chung, 12, False)

            Chung1.Jiwon = Format(Val(sumRows(0)("GtJiwon")), "000000000000")
            OldChunggu = OldChunggu & HLeft(Chung1.Jiwon, 12, False)

            Chung1.Kikum = Format(Val(sumRows(0)("gtkikum")), "000000000000")
            OldChunggu = OldChunggu & HLeft(Chung1.Kikum, 12, False)

            Chung1.chongKumak = Format(Val(sumRows(0)("gtchongkumak")), "000000000000")
            OldChunggu = OldChunggu & HLeft(Chung1.chongKumak, 12, False)

            Chung1.BChung = Format(Val(sumRows(0)("gtbchung")), "000000000000")
            OldChunggu = OldChunggu & HLeft(Chung1.BChung, 12, False)

            Chung1.aChongKumak = Format(Val(sumRows(0)("gtachongkumak")), "000000000000")
            OldChunggu = OldChunggu & HLeft(Chung1.aChongKumak, 12, False)

            Chung1.bhBonKumak = Format(Val(sumRows(0)("gtbhbonkumak")), "000000000000")
            OldChunggu = OldChunggu & HLeft(Chung1.bhBonKumak, 12, False)

            Chung1.pChongKumak = Format(Val(sumRows(0)("gtpchongkumak")), "000000000000")
            OldChunggu = OldChunggu & HLeft(Chung1.pChongKumak, 12, False)

            Chung1.pBonKumak = Format(Val(sumRows(0)("gtpbonkumak")), "000000000000")
            OldChunggu = OldChunggu & HLeft(Chung1.pBonKumak, 12, False)

            Chung1.pChungKumak = Format(Val(sumRows(0)("gtpchungkumak")), "000000000000")
            OldChunggu = OldChunggu & HLeft(Chung1.pChungKumak, 12, False)

            Chung1.pBChungKumak = Format(Val(sumRows(0)("gtpbchungkumak")), "000000000000")
            OldChunggu = OldChunggu & HLeft(Chung1.pBChungKumak, 12, False)

            ' The staffing fields hold real values only for dbWeibgu "2", type "04" and a dbYm
            ' that sorts, as text, before the cutoff month in the condition. All other claims
            ' write all-zero fields of the same widths, so the layout stays the same.
            If Trim(dbWeibgu) = "2" And Trim(cYuhyung) = "04" And Trim(dbYm) < "201512" Then
                ' Decimal points are formatted in and then stripped, which leaves implied
                ' decimals. 12.5 becomes "0012.50" and then "001250" (six characters); 3 doctors
                ' become "03.00" and then "0300"; 0.85 becomes "0.8500000" and then "08500000".
                Chung1.Sililsu = Replace(Format(Val(tSililsu), "0000.00"), ".", "")
                OldChunggu = OldChunggu & HLeft(Chung1.Sililsu, 6, False)

                Chung1.Doctorcnt = Replace(Format(Val(tDoctorcnt), "00.00"), ".", "")
                OldChunggu = OldChunggu & HLeft(Chung1.Doctorcnt, 4, False)

                Chung1.Chajisu = Replace(Format(Val(tChajisu), "0.0000000"), ".", "")
                OldChunggu = OldChunggu & HLeft(Chung1.Chajisu, 8, False)

                Chung1.Chachung = Format(Val(sumRows(0)("gtchachung")), "000000000000")
                OldChunggu = OldChunggu & HLeft(Chung1.Chachung, 12, False)
            Else
                Chung1.Sililsu = "000000"
                OldChunggu = OldChunggu & HLeft(Chung1.Sililsu, 6, False)

                Chung1.Doctorcnt = "0000"
                OldChunggu = OldChunggu & HLeft(Chung1.Doctorcnt, 4, False)

                Chung1.Chajisu = "00000000"
                OldChunggu = OldChunggu & HLeft(Chung1.Chajisu, 8, False)

                Chung1.Chachung = "000000000000"
                OldChunggu = OldChunggu & HLeft(Chung1.Chachung, 12, False)
            End If

            Chung1.Chungymd = dbCymd
            OldChunggu = OldChunggu & HLeft(Chung1.Chungymd, 8, False)

            ' Representative and contact names both come from the business record WKSREC(dbSaup),
            ' each fitted to twenty characters.
            Chung1.Chungname = WKSREC(dbSaup).Daepyo
            OldChunggu = OldChunggu & HLeft(Chung1.Chungname, 20, False)

            Chung1.Damdang = WKSREC(dbSaup).ChungName
            OldChunggu = OldChunggu & HLeft(Chung1.Damdang, 20, False)

            ' After the hyphens are removed, only the first six digits of the contact's
            ' registration number are kept. Seven zeros are appended to fill the
            ' thirteen-character field.
            Chung1.Damdangjumin = Microsoft.VisualBasic.Left(Replace(WKSREC(dbSaup).ChungJuminNo, "-", ""), 6) & "0000000"
            OldChunggu = OldChunggu & HLeft(Chung1.Damdangjumin, 13, False)

            ' The approval number's source depends on dbGubun. "L" uses kSetup13, "W" uses
            ' deR.dbWDRGLicense, and every other value uses kSetup3.
            Select Case UCase(dbGubun)
                Case "L"
                    Chung1.SeunginNo = WKSREC(dbSaup).kSetup13
                Case "W"
                    Chung1.SeunginNo = deR.dbWDRGLicense
                Case Else
                    Chung1.SeunginNo = WKSREC(dbSaup).kSetup3
            End Select

            OldChunggu = OldChunggu & HLeft(Chung1.SeunginNo, 35, False)

            Chung1.Daehang = Trim(WKSREC(dbSaup).kSetup1)
            OldChunggu = OldChunggu & HLeft(Chung1.Daehang, 5, False)

            ' When dbChamgo is Nothing, a single null character is passed to HLeft for the
            ' 1750-wide remark field instead of the empty Chung1.Chamgo.
            If dbChamgo Is Nothing = True Then
                Chung1.Chamgo = ""
                OldChunggu = OldChunggu & HLeft(vbNullChar, 1750, False)
            Else
                Chung1.Chamgo = dbChamgo
                OldChunggu = OldChunggu & HLeft(Chung1.Chamgo, 1750, False)
            End If


            tDs = Nothing

            ' The header is always the first line of the file. Patient line groups follow in the
            ' order of the query below.
            wWriteLine.WriteLine(OldChunggu)

            '2.환자

            sQry = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & dbGFile & " "
            ' Patient rows come from gi, with the Decryptsql expression adding the extra column
            ' gijumin. The type filter uses the last character of cYuhyung, which for two-digit
            ' codes is the same digit the gt queries used.
            sQry = sQry & vbCrLf & " WHERE gi_week = '" & dbWeek & "' "
            sQry = sQry & vbCrLf & " AND gi_saup = '" & dbSaup & "' "
            sQry = sQry & vbCrLf & " AND gi_weibgu = '" & dbWeibgu & "' "
            sQry = sQry & vbCrLf & " AND gi_sutak >= '" & Microsoft.VisualBasic.Right(cYuhyung, 1) & "0' "
            sQry = sQry & vbCrLf & " AND gi_sutak <= '" & Microsoft.VisualBasic.Right(cYuhyung, 1) & "1' "
            ' The sort order depends on dbYm and dbWeek compared as text. From the first cutoff
            ' month on, a dbWeek of "0" or above sorts by chart first; otherwise rows sort by
            ' gi_jy first, and "L" claims from the later cutoff month order by gi_chymd instead of
            ' gi_ackgubun. Earlier months sort by sutak and business number first. The sort order
            ' fixes the sequence of patient groups in the file.
            If Trim(dbYm) >= "200505" Then
                If Trim(dbWeek) >= "0" Then
                    sQry = sQry & vbCrLf & " ORDER BY gi_chart ASC, gi_yuhyung ASC, gi_inymd ASC, gi_ackgubun ASC, gi_dup ASC "
                Else
                    If Trim(dbYm) >= "200507" And dbGubun.ToUpper = "L" Then
                        sQry = sQry & vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_chymd ASC, gi_dup ASC "
                    Else
                        sQry = sQry & vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
                    End If
                End If
            Else
                sQry = sQry & vbCrLf & " ORDER BY gi_sutak ASC, gi_saupkiho ASC, gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
            End If

            tDs = My_SELECT(myCon, sQry, dbGDbName)
            ' A type that has totals but no patient rows stops the whole run.
            If tDs.Rows.Count = 0 Then
                Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
                tDs = Nothing
                wWriteLine.Close()
                Exit Sub
            End If

            ' s is the patient count used for the percentage, and k counts the patients processed
            ' so far.
            s = tDs.Rows.Count
            k = 0
            For Each dbRow As DataRow In tDs.Rows
                Application.DoEvents()
                ' DoEvents lets the form respond while the loop runs. When _frmChungGu.subFormEnd
                ' is set, the method returns at once, the Finally block closes the partly written
                ' file, and neither the completion nor the failure message is shown. The same
                ' check is repeated inside every inner loop.
                If _frmChungGu.subFormEnd Then
                    Exit Sub
                End If

                k = k + 1

                OldChunggu = ""

                Dim tcount As Integer

                'C.상병부호
                sQry = " SELECT * FROM gs" & dbGFile & " "
                ' Diagnosis rows are matched on every key column of the gi row, including gi_dup
                ' against gs_gidup. They are ordered by gs_skgubun and then gs_dup, and that order
                ' decides which row becomes entry 1.
                sQry = sQry & vbCrLf & " WHERE gs_week = '" & Trim(dbRow("gi_week") & "") & "' "
                sQry = sQry & vbCrLf & " AND gs_saup = '" & Trim(dbRow("gi_saup") & "") & "' "
                sQry = sQry & vbCrLf & " AND gs_weibgu = '" & Trim(dbRow("gi_weibgu") & "") & "' "
                sQry = sQry & vbCrLf & " AND gs_chart = '" & Trim(dbRow("gi_chart") & "") & "' "
                sQry = sQry & vbCrLf & " AND gs_yuhyung = '" & Trim(dbRow("gi_yuhyung") & "") & "' "
                sQry = sQry & vbCrLf & " AND gs_ackgubun = '" & Trim(dbRow("gi_ackgubun") & "") & "' "
                sQry = sQry & vbCrLf & " AND gs_inymd = '" & Trim(dbRow("gi_inymd") & "") & "' "
                sQry = sQry & vbCrLf & " AND gs_gidup = " & dbRow("gi_dup") & " "
                sQry = sQry & vbCrLf & " ORDER BY gs_skgubun ASC, gs_dup ASC "

                tDs2 = My_SELECT(myCon, sQry, dbGDbName)
                ' Every patient needs at least one diagnosis. The first patient without one stops
                ' the whole run, leaving a partly written file.
                If tDs2.Rows.Count = 0 Then
                    Msg(Trim(dbRow("gi_suname") & "") & "(" & Trim(dbRow("gi_chart") & "") & ") 님의 상병자료가 없습니다. 다시 검색 하세요..!!", MessageBoxButtons.OK, 1, "")
                    tDs = Nothing
                    tDs2 = Nothing
                    wWriteLine.Close()
                    Exit Sub
                End If

                ' Erase followed by ReDim Preserve leaves a fresh one-element array. Slot 0 is
                ' never filled, so stored diagnoses occupy indexes 1 to UBound, and UBound
                ' therefore equals the stored count.
                Erase tSangV086
                ReDim Preserve tSangV086(0)

                ' tcount counts the diagnoses stored for this patient; tcountA counts rows classed
                ' "2" and tcountB counts rows classed "3".
                tcount = 0

                Dim tcountA As Integer
                Dim tcountB As Integer
                Dim qSkGubun As String

                tcountA = 0
                tcountB = 0

                For Each Trow2 As DataRow In tDs2.Rows
                    Application.DoEvents()
                    If _frmChungGu.subFormEnd Then
                        Exit Sub
                    End If

                    Dim sk29Over As Boolean
                    sk29Over = False
                    ' Any class other than "3" is reassigned by position, whatever the table
                    ' holds. It becomes "1" if nothing has been stored yet for this patient and
                    ' "2" otherwise. A patient whose first row is class "3" therefore gets no "1"
                    ' entry.
                    qSkGubun = Trim(Trow2("gs_skgubun") & "")
                    If Trim(qSkGubun) <> "3" Then
                        If tcount = 0 Then
                            qSkGubun = "1"
                        Else
                            qSkGubun = "2"
                        End If
                    End If

                    ' After the reassignment above, every class reaching this Select is "1", "2"
                    ' or "3". Each one marks the row for storing and raises its own counter.
                    Select Case Trim(qSkGubun)
                        Case "1"
                            sk29Over = True
                        Case "2"
                            sk29Over = True
                            tcountA = tcountA + 1
                        Case "3"
                            sk29Over = True
                            tcountB = tcountB + 1
                        Case Else
                            Msg(Trim(dbRow("gi_suname") & "") & "(" & Trim(dbRow("gi_chart") & "") & ") 님의 자료중 상병분류구분이 없습니다. 다시 검색하세요.!!", MessageBoxButtons.OK, 1, "")
                            tDs2 = Nothing
                            tDs = Nothing
                            wWriteLine.Close()
                            Exit Sub
                    End Select

                    ' Caps on the counters. The thirtieth class "2" row raises tcountA to 30,
                    ' which is clamped back to 29, and the row is dropped. Rows beyond the tenth
                    ' class "3" are dropped the same way. Because the counter stays at the cap,
                    ' every later row of that class is dropped too.
                    If tcountA > 29 Then
                        tcountA = 29
                        sk29Over = False
                    End If

                    If tcountB > 10 Then
                        tcountB = 10
                        sk29Over = False
                    End If


                    ' Going past 40 stored entries jumps straight to Chung5Exit. The Finally block
                    ' closes this type's file, no further patients or types are processed, and the
                    ' final message depends only on whether an earlier type had completed.
                    If sk29Over = True Then
                        tcount = tcount + 1
                        If tcount > 40 Then
                            GoTo Chung5Exit
                        End If
                        ReDim Preserve tSangV086(tcount)
                        tSangV086(tcount).skGubun = qSkGubun
                        ' Dots are removed from the diagnosis code before it is fitted to six
                        ' characters, so a dotted code is stored without its separator.
                        tSangV086(tcount).skCode = HLeft(Replace(Trim(Trow2("gs_skcode") & ""), ".", ""), 6, False)
                        tSangV086(tcount).Specialcode = Trim(Trow2("gs_specialcode") & "")
                        tSangV086(tcount).Sanghae = Trim(Trow2("gs_sanghae") & "")
                        tSangV086(tcount).Susul = Trim(Trow2("gs_susul") & "")
                        tSangV086(tcount).Kwamok = Trim(Trow2("gs_kwamok") & "")
                        tSangV086(tcount).Skymd = Trim(Trow2("gs_ymd") & "")
                        tSangV086(tcount).Fill = ""
                        ' The route value joins two source columns into one string. It is written
                        ' later as the two-character route field of the A line.
                        tSangV086(tcount).Gyungro = Trim(Trow2("gs_chakgyungro") & "") & Trim(Trow2("gs_ibgyungro") & "")
                        tSangV086(tcount).Result = Trim(Trow2("gs_result") & "")
                        tSangV086(tcount).docType = Trim(Trow2("gs_etc1") & "")
                        tSangV086(tcount).docMeonheo = Trim(Trow2("gs_etc2") & "")
                    End If

                Next

                tDs2 = Nothing

                ' The A line summarises the patient: the claim number, the patient serial from
                ' gi_ilyun padded to five digits, then the form number, identity and amounts.
                ' Every B to E line for this patient repeats the same claim number and serial.
                Chung2.ChungguNO = Trim(dbYm) & Format(Val(ChungNo), "0000")
                OldChunggu = OldChunggu & HLeft(Chung2.ChungguNO, 10, False)

                Chung2.Ilyun = Format(Val(dbRow("gi_ilyun")), "00000")
                OldChunggu = OldChunggu & HLeft(Chung2.Ilyun, 5, False)

                Chung2.Naeyokgu = "A"
                OldChunggu = OldChunggu & HLeft(Chung2.Naeyokgu, 1, False)

                ' The patient form number is chosen from dbWeibgu and the type. dbGubun "L"
                ' matters only when dbWeibgu is "1"; any other dbWeibgu ignores dbGubun.
                If Trim(dbWeibgu) = "1" Then
                    If Trim(cYuhyung) = "05" Then
                        If dbGubun.ToUpper = "L" Then
                            Chung2.Seosikno = "H130"
                        Else
                            Chung2.Seosikno = "H030"
                        End If
                    Else
                        If dbGubun.ToUpper = "L" Then
                            Chung2.Seosikno = "H120"
                        Else
                            Chung2.Seosikno = "H020"
                        End If
                    End If
                Else
                    If Trim(cYuhyung) = "05" Then
                        Chung2.Seosikno = "H031"
                    Else
                        Chung2.Seosikno = "H021"
                    End If
                End If

                OldChunggu = OldChunggu & HLeft(Chung2.Seosikno, 4, False)

                Chung2.Yoyangkiho = Yoyangkiho
                OldChunggu = OldChunggu & HLeft(Chung2.Yoyangkiho, 8, False)

                Chung2.saupKiho = Trim(dbRow("gi_saupkiho") & "")
                OldChunggu = OldChunggu & HLeft(Chung2.saupKiho, 11, False)

                ' The category is reduced to one digit. A 7 becomes 6 when the business kSetup10
                ' is "M" or dbWeibgu is "1", and 8 otherwise; a 0 is then written as a space. The
                ' rewritten value also drives the fund-amount choice and the hcode filters below.
                Chung2.Jongbl = Format(Val(dbRow("gi_jongbl") & ""), "0")
                If Trim(Chung2.Jongbl) = "7" Then
                    If UCase(Trim(WKSREC(dbSaup).kSetup10)) = "M" Then
                        Chung2.Jongbl = "6"
                    ElseIf Trim(dbWeibgu) = "1" Then
                        Chung2.Jongbl = "6"
                    Else
                        Chung2.Jongbl = "8"
                    End If

                End If

                If Trim(Chung2.Jongbl) = "0" Then
                    Chung2.Jongbl = " "
                End If
                OldChunggu = OldChunggu & HLeft(Chung2.Jongbl, 1, False)


                Chung2.Gongsang = Trim(dbRow("gi_gongsangchk") & "")
                OldChunggu = OldChunggu & HLeft(Chung2.Gongsang, 1, False)

                Chung2.Jy = Trim(dbRow("gi_yulaek") & "")

                ' For "L" claims the field becomes "1" when gi_yulaek is "0" and "2" otherwise.
                ' "W" claims always write "7", and other claims pass gi_yulaek through unchanged.
                If UCase(dbGubun) = "L" Then
                    If Trim(Chung2.Jy) = "0" Then
                        Chung2.Jy = "1"
                    Else
                        Chung2.Jy = "2"
                    End If
                ElseIf UCase(dbGubun) = "W" Then
                    Chung2.Jy = "7"
                End If
                OldChunggu = OldChunggu & HLeft(Chung2.Jy, 1, False)

                ' When the run-wide claim division is above "0" (text comparison), it overrides
                ' the per-patient values. The receipt number then comes from gi_etc3 when present,
                ' else gi_jupsuno, and the reason code is written only when the division is "1".
                ' Otherwise the patient's own gi_chunggu is used, and all-zero receipt and serial
                ' values are blanked instead of written as zeros.
                If Trim(dbChunggu) > "0" Then
                    Chung2.Chunggu = dbChunggu '청구구분
                    OldChunggu = OldChunggu & HLeft(Chung2.Chunggu, 1, False)

                    Chung2.Jupsuno = If(Trim(dbRow("gi_etc3") & "") <> "", Trim(dbRow("gi_etc3") & ""), Trim(dbRow("gi_jupsuno") & ""))
                    OldChunggu = OldChunggu & HLeft(Chung2.Jupsuno, 7, False)

                    Chung2.Myungilyun = Format(Val(dbRow("gi_beforeilyun")), "00000")
                    OldChunggu = OldChunggu & HLeft(Chung2.Myungilyun, 5, False)

                    Chung2.Sayu = ""
                    If Trim(dbChunggu) = "1" Then
                        Chung2.Sayu = Trim(dbRow("gi_sayu") & "")
                    End If

                    OldChunggu = OldChunggu & HLeft(Chung2.Sayu, 2, False)
                Else
                    Chung2.Chunggu = Trim(dbRow("gi_chunggu") & "")
                    If Trim(Chung2.Chunggu) = "0" Then
                        Chung2.Chunggu = ""
                    End If

                    OldChunggu = OldChunggu & HLeft(Chung2.Chunggu, 1, False)

                    Chung2.Jupsuno = Trim(dbRow("gi_etc3") & "")
                    If Trim(Chung2.Jupsuno) = "0000000" Then
                        Chung2.Jupsuno = ""
                    End If

                    OldChunggu = OldChunggu & HLeft(Chung2.Jupsuno, 7, False)

                    Chung2.Myungilyun = Format(Val(dbRow("gi_beforeilyun")), "00000")
                    If Trim(Chung2.Myungilyun) = "00000" Then
                        Chung2.Myungilyun = ""
                    End If

                    OldChunggu = OldChunggu & HLeft(Chung2.Myungilyun, 5, False)

                    Chung2.Sayu = ""
                    OldChunggu = OldChunggu & HLeft(Chung2.Sayu, 2, False)
                End If

                ' The first admission date is set only for dbWeibgu "1", and only when it differs
                ' from gi_chymd. The candidate is gi_etc4, falling back to gi_ibymd. From the
                ' first cutoff date in the condition on, "W" claims whose gi_chymd is on or after
                ' their own cutoff use gi_wfibymd instead. Before the first cutoff, only gi_ibymd
                ' is compared and used.
                Chung2.FirstIbymd = ""
                If Trim(dbWeibgu) = "1" Then
                    Dim tempIbymd2 As String


                    tempIbymd2 = Trim(dbRow("gi_etc4") & "")
                    If Trim(tempIbymd2) = "" Then
                        tempIbymd2 = Trim(dbRow("gi_ibymd") & "")
                    End If

                    If Trim(tempIbymd2) >= "20080301" Then
                        If Trim(tempIbymd2) <> Trim(dbRow("gi_chymd") & "") Then
                            If dbGubun.ToUpper = "W" And Trim(dbRow("gi_chymd") & "") >= "20150715" Then
                                Chung2.FirstIbymd = Trim(dbRow("gi_wfibymd") & "")
                            Else
                                Chung2.FirstIbymd = Trim(tempIbymd2)
                            End If
                        End If
                    Else
                        If Trim(dbRow("gi_ibymd") & "") <> Trim(dbRow("gi_chymd") & "") Then
                            Chung2.FirstIbymd = Trim(dbRow("gi_ibymd") & "")
                        End If
                    End If
                End If
                OldChunggu = OldChunggu & HLeft(Chung2.FirstIbymd, 8, False)

                Chung2.Piboname = Trim(dbRow("gi_piboname") & "")
                OldChunggu = OldChunggu & HLeft(Chung2.Piboname, 20, False)

                Chung2.Jungno = Trim(dbRow("gi_jungno") & "") '증번호
                OldChunggu = OldChunggu & HLeft(Chung2.Jungno, 20, False)

                Chung2.Suname = Trim(dbRow("gi_suname") & "")
                OldChunggu = OldChunggu & HLeft(Chung2.Suname, 20, False)

                ' gijumin is passed to DecryptValue together with gi_enctype. Hyphens are then
                ' removed so the value fits the thirteen-character field.
                Chung2.Jumin = Replace(DecryptValue(Trim(dbRow("gijumin") & ""), Trim(dbRow("gi_enctype") & "")), "-", "")
                OldChunggu = OldChunggu & HLeft(Chung2.Jumin, 13, False)

                Chung2.Kigan = Format(Val(dbRow("gi_kigan")), "000")
                OldChunggu = OldChunggu & HLeft(Chung2.Kigan, 3, False)

                Chung2.Ilsu = Format(Val(dbRow("gi_ilsu")), "000")
                OldChunggu = OldChunggu & HLeft(Chung2.Ilsu, 3, False)

                ' This 31-character field is always written empty.
                Chung2.Nawonil = ""
                OldChunggu = OldChunggu & HLeft(Chung2.Nawonil, 31, False)

                ' Route and result come from the first stored diagnosis. Index 1 always exists
                ' here because the first diagnosis row is always stored, either as class "1" or as
                ' the first class "3".
                Chung2.Gyungro = tSangV086(1).Gyungro
                OldChunggu = OldChunggu & HLeft(Chung2.Gyungro, 2, False)

                Chung2.Result = tSangV086(1).Result '결과코드
                OldChunggu = OldChunggu & HLeft(Chung2.Result, 1, False)

                Chung2.Chong = Format(Val(dbRow("gi_chong")), "0000000000")
                OldChunggu = OldChunggu & HLeft(Chung2.Chong, 10, False)

                Chung2.Bon = Format(Val(dbRow("gi_bon")), "0000000000")
                OldChunggu = OldChunggu & HLeft(Chung2.Bon, 10, False)

                ' gi_daebulkum goes to the Sang field for type "04" and to the Daebul field for
                ' type "05". For any other type, each of these fields is all zeros.
                Chung2.Sang = "0000000000"
                If Trim(cYuhyung) = "04" Then
                    Chung2.Sang = Format(Val(dbRow("gi_daebulkum")), "0000000000")
                End If

                OldChunggu = OldChunggu & HLeft(Chung2.Sang, 10, False)

                Chung2.Chung = Format(Val(dbRow("gi_chung")), "0000000000")
                OldChunggu = OldChunggu & HLeft(Chung2.Chung, 10, False)

                Chung2.Jiwon = Format(Val(dbRow("gi_jiwon")), "0000000000")
                OldChunggu = OldChunggu & HLeft(Chung2.Jiwon, 10, False)

                ' The fund amount is filled in two cases: type "04" from the cutoff month on with
                ' gi_gongsangchk "F" in either case, or type "05" with a rewritten category of 6
                ' or 8. Otherwise the field is ten zeros.
                Chung2.Kikum = "0000000000"
                If (Trim(cYuhyung) = "04" And Trim(dbYm) >= "200904" And Chung2.Gongsang.ToUpper = "F") _
                    Or (Trim(cYuhyung) = "05" And (Trim(Chung2.Jongbl) = "6" Or Trim(Chung2.Jongbl) = "8")) Then
                    Chung2.Kikum = Format(Val(dbRow("gi_jangkikum")), "0000000000")
                End If

                OldChunggu = OldChunggu & HLeft(Chung2.Kikum, 10, False)

                Chung2.Daebul = "0000000000"
                If Trim(cYuhyung) = "05" Then
                    Chung2.Daebul = Format(Val(dbRow("gi_daebulkum")), "0000000000")
                End If
                OldChunggu = OldChunggu & HLeft(Chung2.Daebul, 10, False)

                Chung2.chongKumak = Format(Val(dbRow("gi_chongkumak")), "0000000000")
                OldChunggu = OldChunggu & HLeft(Chung2.chongKumak, 10, False)

                Chung2.BChung = Format(Val(dbRow("gi_bchung")), "0000000000")
                OldChunggu = OldChunggu & HLeft(Chung2.BChung, 10, False)

                Chung2.drugMargin = Format(Val(dbRow("gi_drugmargin")), "0000000000")
                OldChunggu = OldChunggu & HLeft(Chung2.drugMargin, 10, False)

                Chung2.sChong = Format(Val(dbRow("gi_schong")), "0000000000")
                OldChunggu = OldChunggu & HLeft(Chung2.sChong, 10, False)

                Chung2.aChongKumak = Format(Val(dbRow("gi_achongkumak")), "0000000000")
                OldChunggu = OldChunggu & HLeft(Chung2.aChongKumak, 10, False)

                Chung2.bhBonKumak = Format(Val(dbRow("gi_bhbonkumak")), "0000000000")
                OldChunggu = OldChunggu & HLeft(Chung2.bhBonKumak, 10, False)

                Chung2.pChongKumak = Format(Val(dbRow("gi_pchongkumak")), "0000000000")
                OldChunggu = OldChunggu & HLeft(Chung2.pChongKumak, 10, False)

                Chung2.pBonKumak = Format(Val(dbRow("gi_pbonkumak")), "0000000000")
                OldChunggu = OldChunggu & HLeft(Chung2.pBonKumak, 10, False)

                Chung2.pChungKumak = Format(Val(dbRow("gi_pchungkumak")), "0000000000")
                OldChunggu = OldChunggu & HLeft(Chung2.pChungKumak, 10, False)

                Chung2.pBChungKumak = Format(Val(dbRow("gi_pbchungkumak")), "0000000000")
                OldChunggu = OldChunggu & HLeft(Chung2.pBChungKumak, 10, False)

                ' The A line is written before its B, C, D and E lines so that the details follow
                ' the summary they belong to.
                wWriteLine.WriteLine(OldChunggu)

                OldChunggu = ""

                ' Because slot 0 is unused, UBound equals the number of stored diagnoses. A
                ' patient with three stored rows gives UBound 3 and three B lines.
                tcount = UBound(tSangV086)

                For j = 1 To tcount
                    Application.DoEvents()
                    If _frmChungGu.subFormEnd Then
                        Exit Sub
                    End If

                    OldChunggu = ""

                    Chung3.ChungguNO = Trim(dbYm) & Format(Val(ChungNo), "0000")
                    OldChunggu = OldChunggu & HLeft(Chung3.ChungguNO, 10, False)

                    Chung3.Ilyun = Format(Val(dbRow("gi_ilyun")), "00000")
                    OldChunggu = OldChunggu & HLeft(Chung3.Ilyun, 5, False)

                    Chung3.Naeyokgu = "B"
                    OldChunggu = OldChunggu & HLeft(Chung3.Naeyokgu, 1, False)

                    Chung3.skGubun = Trim(tSangV086(j).skGubun)
                    OldChunggu = OldChunggu & HLeft(Chung3.skGubun, 1, False)

                    Chung3.skCode = Trim(tSangV086(j).skCode)
                    OldChunggu = OldChunggu & HLeft(Chung3.skCode, 6, False)

                    Chung3.Kwamok = Trim(tSangV086(j).Kwamok)
                    OldChunggu = OldChunggu & HLeft(Chung3.Kwamok, 2, False)

                    ' The sub-department is always "00", and the four 8-character fields at the
                    ' end of the B line are always empty.
                    Chung3.sebuKwamok = "00"
                    OldChunggu = OldChunggu & HLeft(Chung3.sebuKwamok, 2, False)

                    Chung3.Ymd = Trim(tSangV086(j).Skymd) '질병시작일
                    OldChunggu = OldChunggu & HLeft(Chung3.Ymd, 8, False)

                    Chung3.docType = Trim(tSangV086(j).docType)
                    OldChunggu = OldChunggu & HLeft(Chung3.docType, 1, False)

                    Chung3.docMeonheo = Trim(tSangV086(j).docMeonheo)
                    OldChunggu = OldChunggu & HLeft(Chung3.docMeonheo, 10, False)

                    Chung3.DRT = ""
                    OldChunggu = OldChunggu & HLeft(Chung3.DRT, 8, False)

                    Chung3.DLT = ""
                    OldChunggu = OldChunggu & HLeft(Chung3.DLT, 8, False)

                    Chung3.DRB = ""
                    OldChunggu = OldChunggu & HLeft(Chung3.DRB, 8, False)

                    Chung3.DLB = ""
                    OldChunggu = OldChunggu & HLeft(Chung3.DLB, 8, False)

                    wWriteLine.WriteLine(OldChunggu)

                Next

                OldChunggu = ""

                ' wVersion is compared as text. "087" and above take this branch, which reads the
                ' already converted gn_ehcode and gn_emcode columns. An empty or lower version
                ' takes the else branch, which converts gn_hcode and gn_mcode itself.
                If Trim(wVersion) >= "087" Then

                    sQry = " SELECT * FROM gn" & dbGFile & " "
                    sQry = sQry & vbCrLf & " WHERE gn_week = '" & dbRow("gi_week") & "' "
                    sQry = sQry & vbCrLf & " AND gn_saup = '" & dbRow("gi_saup") & "' "
                    sQry = sQry & vbCrLf & " AND gn_weibgu = '" & dbRow("gi_weibgu") & "'  "
                    sQry = sQry & vbCrLf & " AND gn_chart = '" & dbRow("gi_chart") & "' "
                    sQry = sQry & vbCrLf & " AND gn_yuhyung = '" & dbRow("gi_yuhyung") & "' "
                    sQry = sQry & vbCrLf & " AND gn_ackgubun = '" & dbRow("gi_ackgubun") & "' "
                    sQry = sQry & vbCrLf & " AND gn_inymd = '" & dbRow("gi_inymd") & "' "
                    sQry = sQry & vbCrLf & " AND gn_gidup = " & dbRow("gi_dup") & " "
                    sQry = sQry & vbCrLf & " AND gn_yakgu <> '0' "

                    ' Rows with gn_yakgu '0' are already excluded. The hcode limit is '19'
                    ' (exclusive) when gi_gongsangchk is 4 or 7 or the rewritten category is 9.
                    ' Otherwise it is '16' exclusive for "L" and "W" claims and '16' inclusive for
                    ' all others, all compared as text.
                    If dbGubun.ToUpper = "L" Or dbGubun.ToUpper = "W" Then

                        If Trim(Chung2.Gongsang) = "4" Or Trim(Chung2.Gongsang) = "7" Or Trim(Chung2.Jongbl) = "9" Then
                            sQry = sQry & vbCrLf & " AND gn_hcode < '19' "
                        Else
                            sQry = sQry & vbCrLf & " AND gn_hcode < '16' "
                        End If
                    Else

                        If Trim(Chung2.Gongsang) = "4" Or Trim(Chung2.Gongsang) = "7" Or Trim(Chung2.Jongbl) = "9" Then
                            sQry = sQry & vbCrLf & " AND gn_hcode < '19' "
                        Else
                            sQry = sQry & vbCrLf & " AND gn_hcode <= '16' "
                        End If
                    End If

                    sQry = sQry & vbCrLf & " ORDER BY gn_ehcode ASC, gn_emcode ASC, gn_dup ASC "

                    tDs2 = My_SELECT(myCon, sQry, dbGDbName)

                    ' A patient with no matching treatment rows simply gets no C lines; this is
                    ' not an error.
                    If tDs2.Rows.Count > 0 Then
                        For Each dbRow2 As DataRow In tDs2.Rows
                            Application.DoEvents()
                            If _frmChungGu.subFormEnd Then
                                Exit Sub
                            End If

                            OldChunggu = ""

                            Chung4.ChungguNO = Trim(dbYm) & Format(Val(ChungNo), "0000")
                            OldChunggu = OldChunggu & HLeft(Chung4.ChungguNO, 10, False)

                            Chung4.Ilyun = Format(Val(dbRow("gi_ilyun")), "00000")
                            OldChunggu = OldChunggu & HLeft(Chung4.Ilyun, 5, False)

                            Chung4.Naeyokgu = "C"
                            OldChunggu = OldChunggu & HLeft(Chung4.Naeyokgu, 1, False)

                            ' A numeric code is padded to two digits, so "3" becomes "03", while a
                            ' non-numeric code is written trimmed as it is. The middle code always
                            ' goes through Val, so a non-numeric emcode becomes "00".
                            If IsNumeric(dbRow2("gn_ehcode")) = True Then
                                Chung4.hCode = Format(Val(Trim(dbRow2("gn_ehcode") & "")), "00")
                            Else
                                Chung4.hCode = Trim(dbRow2("gn_ehcode") & "")
                            End If

                            Chung4.mCode = Format(Val(Trim(dbRow2("gn_emcode") & "")), "00")
                            OldChunggu = OldChunggu & HLeft(Chung4.hCode, 2, False)
                            OldChunggu = OldChunggu & HLeft(Chung4.mCode, 2, False)

                            Chung4.LineNO = Format(Val(dbRow2("gn_dup")), "0000") '행번호
                            OldChunggu = OldChunggu & HLeft(Chung4.LineNO, 4, False)

                            Chung4.Yakgu = Trim(dbRow2("gn_yakgu") & "")
                            OldChunggu = OldChunggu & HLeft(Chung4.Yakgu, 1, False)

                            Chung4.Code = Trim(dbRow2("gn_ycode") & "")
                            OldChunggu = OldChunggu & HLeft(Chung4.Code, 9, False)

                            ' The unit price is written with two implied decimals in ten digits.
                            ' 1234.5 becomes "00001234.50" and then "0000123450".
                            Chung4.Danga = Replace(Format(Val(dbRow2("gn_danga")), "00000000.00"), ".", "")
                            OldChunggu = OldChunggu & HLeft(Chung4.Danga, 10, False)

                            Dim tgIlto As Double
                            Dim tgHaesu As Integer
                            Dim tgToyak As Double

                            ' tgHaesu is an Integer, so a fractional gn_haesu is rounded on
                            ' assignment before the product is compared. The Ilto written below
                            ' still uses the unrounded column value.
                            tgIlto = dbRow2("gn_ilto")
                            tgHaesu = dbRow2("gn_haesu")
                            tgToyak = dbRow2("gn_toyak")

                            ' The defaults are 1.00 in the seven-digit field and 1.0000 in the
                            ' nine-digit field. For drug kinds "3" and "4": if gn_toyak times
                            ' gn_haesu is below gn_ilto, only hToyak takes gn_ilto and Ilto stays
                            ' 1.00, so ilto 3, haesu 2, toyak 1 gives 2 < 3 and hToyak
                            ' "000030000". Otherwise Ilto takes gn_haesu and hToyak takes
                            ' gn_toyak, so ilto 2, haesu 2, toyak 1.5 gives "0000200" and
                            ' "000015000". Other kinds write gn_ilto to Ilto and keep hToyak at
                            ' 1.0000.
                            Chung4.Ilto = "0000100"
                            Chung4.hToyak = "000010000"

                            If Trim(Chung4.Yakgu) = "3" Or Trim(Chung4.Yakgu) = "4" Then
                                If tgToyak * tgHaesu < tgIlto Then
                                    Chung4.hToyak = Replace(Format(Val(dbRow2("gn_ilto")), "00000.0000"), ".", "")
                                Else
                                    Chung4.Ilto = Replace(Format(Val(dbRow2("gn_haesu")), "00000.00"), ".", "")
                                    Chung4.hToyak = Replace(Format(Val(dbRow2("gn_toyak")), "00000.0000"), ".", "")
                                End If
                            Else
                                Chung4.Ilto = Replace(Format(Val(dbRow2("gn_ilto")), "00000.00"), ".", "")
                            End If

                            ' The total-count, amount, price and margin formats have no decimal
                            ' places. Format therefore rounds these values to whole numbers, and
                            ' the Replace calls find no dot to remove.
                            Chung4.Chongto = Replace(Format(Val(dbRow2("gn_chongto")), "000"), ".", "")
                            OldChunggu = OldChunggu & HLeft(Chung4.Ilto, 7, False)
                            OldChunggu = OldChunggu & HLeft(Chung4.Chongto, 3, False)
                            OldChunggu = OldChunggu & HLeft(Chung4.hToyak, 9, False)

                            Chung4.Kumak = Replace(Format(Val(dbRow2("gn_kumak")), "0000000000"), ".", "")
                            OldChunggu = OldChunggu & HLeft(Chung4.Kumak, 10, False)

                            Chung4.mDanga = Replace(Format(Val(dbRow2("gn_mdanga")), "0000000000"), ".", "")
                            OldChunggu = OldChunggu & HLeft(Chung4.mDanga, 10, False)

                            Chung4.drugMargin = Replace(Format(Val(dbRow2("gn_drugmargin")), "0000000000"), ".", "")
                            OldChunggu = OldChunggu & HLeft(Chung4.drugMargin, 10, False)

                            Chung4.Ymd = Trim(dbRow2("gn_ymd") & "")
                            OldChunggu = OldChunggu & HLeft(Chung4.Ymd, 8, False)

                            Chung4.docType = Trim(dbRow2("gn_etc4") & "")
                            OldChunggu = OldChunggu & HLeft(Chung4.docType, 1, False)

                            Chung4.docMeonheo = Trim(dbRow2("gn_etc5") & "")
                            ' The licence field on C lines is 100 characters wide, unlike the
                            ' 10-character field on B lines.
                            OldChunggu = OldChunggu & HLeft(Chung4.docMeonheo, 100, False)

                            Chung4.DRT = ""
                            OldChunggu = OldChunggu & HLeft(Chung4.DRT, 8, False)

                            Chung4.DLT = ""
                            OldChunggu = OldChunggu & HLeft(Chung4.DLT, 8, False)

                            Chung4.DRB = ""
                            OldChunggu = OldChunggu & HLeft(Chung4.DRB, 8, False)

                            Chung4.DLB = ""
                            OldChunggu = OldChunggu & HLeft(Chung4.DLB, 8, False)

                            wWriteLine.WriteLine(OldChunggu)

                        Next

                    End If

                    tDs2 = Nothing

                Else
                    sQry = " SELECT * FROM gn" & dbGFile & " "
                    sQry = sQry & vbCrLf & " WHERE gn_week = '" & dbRow("gi_week") & "' "
                    sQry = sQry & vbCrLf & " AND gn_saup = '" & dbRow("gi_saup") & "' "
                    sQry = sQry & vbCrLf & " AND gn_weibgu = '" & dbRow("gi_weibgu") & "'  "
                    sQry = sQry & vbCrLf & " AND gn_chart = '" & dbRow("gi_chart") & "' "
                    sQry = sQry & vbCrLf & " AND gn_yuhyung = '" & dbRow("gi_yuhyung") & "' "
                    sQry = sQry & vbCrLf & " AND gn_ackgubun = '" & dbRow("gi_ackgubun") & "' "
                    sQry = sQry & vbCrLf & " AND gn_inymd = '" & dbRow("gi_inymd") & "' "
                    sQry = sQry & vbCrLf & " AND gn_gidup = " & dbRow("gi_dup") & " "
                    sQry = sQry & vbCrLf & " AND gn_yakgu <> '0' "

                    If dbGubun.ToUpper = "L" Or dbGubun.ToUpper = "W" Then

                        If Trim(Chung2.Gongsang) = "4" Or Trim(Chung2.Gongsang) = "7" Or Trim(Chung2.Jongbl) = "9" Then
                            sQry = sQry & vbCrLf & " AND gn_hcode < '19' "
                        Else
                            sQry = sQry & vbCrLf & " AND gn_hcode < '16' "
                        End If
                    Else
                        If Trim(Chung2.Gongsang) = "4" Or Trim(Chung2.Gongsang) = "7" Or Trim(Chung2.Jongbl) = "9" Then
                            sQry = sQry & vbCrLf & " AND gn_hcode < '19' "
                        Else
                            sQry = sQry & vbCrLf & " AND gn_hcode <= '16' "
                        End If
                    End If

                    ' This branch sorts by the unconverted gn_hcode and gn_mcode, before they are
                    ' rewritten below.
                    sQry = sQry & vbCrLf & " ORDER BY gn_hcode ASC, gn_mcode ASC, gn_dup ASC "

                    tDs2 = My_SELECT(myCon, sQry, dbGDbName)

                    If tDs2.Rows.Count > 0 Then
                        For Each dbRow2 As DataRow In tDs2.Rows
                            Application.DoEvents()
                            If _frmChungGu.subFormEnd Then
                                Exit Sub
                            End If

                            OldChunggu = ""

                            Chung4.ChungguNO = Trim(dbYm) & Format(Val(ChungNo), "0000")
                            OldChunggu = OldChunggu & HLeft(Chung4.ChungguNO, 10, False)

                            Chung4.Ilyun = Format(Val(dbRow("gi_ilyun")), "00000")
                            OldChunggu = OldChunggu & HLeft(Chung4.Ilyun, 5, False)

                            Chung4.Naeyokgu = "C"
                            OldChunggu = OldChunggu & HLeft(Chung4.Naeyokgu, 1, False)

                            If IsNumeric(dbRow2("gn_hcode")) = True Then
                                Chung4.hCode = Format(Val(Trim(dbRow2("gn_hcode") & "")), "00")
                            Else
                                Chung4.hCode = Trim(dbRow2("gn_hcode") & "")
                            End If

                            Chung4.mCode = Format(Val(Trim(dbRow2("gn_mcode") & "")), "00")
                            ' tempIbymd here holds gn_etc2, not a date. Its first character drives
                            ' the middle-code rewrite below.
                            tempIbymd = Trim(dbRow2("gn_etc2") & "")
                            ' Older codes are rewritten to the newer layout. For 02 with middle
                            ' 09: gn_etc2 "95" gives 11, another value starting with 9 gives 10,
                            ' and anything else gives 99. 03, 04 and 08 with middle 09 give 99. 11
                            ' becomes S/01; 12 becomes S with 02 or 03 chosen by gn_etc2's first
                            ' character, otherwise keeping its middle code. 13 takes gn_ehcode and
                            ' gn_emcode unchanged. 14 becomes L, 15 becomes T/01, 16 U, 17 V and
                            ' 18 W, with L, U, V and W keeping their middle code.
                            If Trim(Chung4.hCode) = "02" And Trim(Chung4.mCode) = "09" Then
                                If Microsoft.VisualBasic.Left(tempIbymd, 1) = "9" Then
                                    If Trim(tempIbymd) = "95" Then
                                        Chung4.mCode = "11"
                                    Else
                                        Chung4.mCode = "10"
                                    End If
                                Else
                                    Chung4.mCode = "99"
                                End If
                            ElseIf Trim(Chung4.hCode) = "03" And Trim(Chung4.mCode) = "09" Then
                                Chung4.mCode = "99"
                            ElseIf Trim(Chung4.hCode) = "04" And Trim(Chung4.mCode) = "09" Then
                                Chung4.mCode = "99"
                            ElseIf Trim(Chung4.hCode) = "08" And Trim(Chung4.mCode) = "09" Then
                                Chung4.mCode = "99"
                            ElseIf Trim(Chung4.hCode) = "11" Then
                                Chung4.hCode = "S"
                                Chung4.mCode = "01"
                            ElseIf Trim(Chung4.hCode) = "12" Then
                                Chung4.hCode = "S"
                                If Microsoft.VisualBasic.Left(tempIbymd, 1) = "1" Then
                                    Chung4.mCode = "02"
                                ElseIf Microsoft.VisualBasic.Left(tempIbymd, 1) = "2" Then
                                    Chung4.mCode = "03"
                                End If
                            ElseIf Trim(Chung4.hCode) = "13" Then
                                Chung4.hCode = Trim(dbRow2("gn_ehcode") & "")
                                Chung4.mCode = Trim(dbRow2("gn_emcode") & "")
                            ElseIf Trim(Chung4.hCode) = "14" Then
                                Chung4.hCode = "L"
                            ElseIf Trim(Chung4.hCode) = "15" Then
                                Chung4.hCode = "T"
                                Chung4.mCode = "01"
                            ElseIf Trim(Chung4.hCode) = "16" Then
                                Chung4.hCode = "U"
                            ElseIf Trim(Chung4.hCode) = "17" Then
                                Chung4.hCode = "V"
                            ElseIf Trim(Chung4.hCode) = "18" Then
                                Chung4.hCode = "W"
                            End If

                            ' Both codes are fitted to two characters after the rewrite, so the
                            ' single letters S, L, T, U, V and W take the same field width as
                            ' numeric codes.
                            OldChunggu = OldChunggu & HLeft(Chung4.hCode, 2, False)
                            OldChunggu = OldChunggu & HLeft(Chung4.mCode, 2, False)


                            Chung4.LineNO = Format(Val(dbRow2("gn_dup")), "0000") '행번호
                            OldChunggu = OldChunggu & HLeft(Chung4.LineNO, 4, False)

                            Chung4.Yakgu = Trim(dbRow2("gn_yakgu") & "")
                            OldChunggu = OldChunggu & HLeft(Chung4.Yakgu, 1, False)

                            Chung4.Code = Trim(dbRow2("gn_ycode") & "")
                            OldChunggu = OldChunggu & HLeft(Chung4.Code, 9, False)

                            Chung4.Danga = Replace(Format(Val(dbRow2("gn_danga")), "00000000.00"), ".", "")
                            OldChunggu = OldChunggu & HLeft(Chung4.Danga, 10, False)

                            ' This dosage logic repeats the new-layout branch above, so any change
                            ' to the Ilto and hToyak rules must be made in both branches to keep
                            ' the two layouts consistent.
                            Dim tgIlto As Double
                            Dim tgHaesu As Integer
                            Dim tgToyak As Double

                            tgIlto = dbRow2("gn_ilto")
                            tgHaesu = dbRow2("gn_haesu")
                            tgToyak = dbRow2("gn_toyak")

                            Chung4.Ilto = "0000100"
                            Chung4.hToyak = "000010000"

                            If Trim(Chung4.Yakgu) = "3" Or Trim(Chung4.Yakgu) = "4" Then
                                If tgToyak * tgHaesu < tgIlto Then
                                    Chung4.hToyak = Replace(Format(Val(dbRow2("gn_ilto")), "00000.0000"), ".", "")
                                Else
                                    Chung4.Ilto = Replace(Format(Val(dbRow2("gn_haesu")), "00000.00"), ".", "")
                                    Chung4.hToyak = Replace(Format(Val(dbRow2("gn_toyak")), "00000.0000"), ".", "")
                                End If
                            Else
                                Chung4.Ilto = Replace(Format(Val(dbRow2("gn_ilto")), "00000.00"), ".", "")
                            End If

                            Chung4.Chongto = Replace(Format(Val(dbRow2("gn_chongto")), "000"), ".", "")
                            OldChunggu = OldChunggu & HLeft(Chung4.Ilto, 7, False)
                            OldChunggu = OldChunggu & HLeft(Chung4.Chongto, 3, False)
                            OldChunggu = OldChunggu & HLeft(Chung4.hToyak, 9, False)

                            Chung4.Kumak = Replace(Format(Val(dbRow2("gn_kumak")), "0000000000"), ".", "")
                            OldChunggu = OldChunggu & HLeft(Chung4.Kumak, 10, False)

                            Chung4.mDanga = Replace(Format(Val(dbRow2("gn_mdanga")), "0000000000"), ".", "")
                            OldChunggu = OldChunggu & HLeft(Chung4.mDanga, 10, False)

                            Chung4.drugMargin = Replace(Format(Val(dbRow2("gn_drugmargin")), "0000000000"), ".", "")
                            OldChunggu = OldChunggu & HLeft(Chung4.drugMargin, 10, False)

                            Chung4.Ymd = Trim(dbRow2("gn_ymd") & "")
                            OldChunggu = OldChunggu & HLeft(Chung4.Ymd, 8, False)

                            Chung4.docType = Trim(dbRow2("gn_etc4") & "")
                            OldChunggu = OldChunggu & HLeft(Chung4.docType, 1, False)

                            Chung4.docMeonheo = Trim(dbRow2("gn_etc5") & "")
                            OldChunggu = OldChunggu & HLeft(Chung4.docMeonheo, 100, False)

                            Chung4.DRT = ""
                            OldChunggu = OldChunggu & HLeft(Chung4.DRT, 8, False)

                            Chung4.DLT = ""
                            OldChunggu = OldChunggu & HLeft(Chung4.DLT, 8, False)

                            Chung4.DRB = ""
                            OldChunggu = OldChunggu & HLeft(Chung4.DRB, 8, False)

                            Chung4.DLB = ""
                            OldChunggu = OldChunggu & HLeft(Chung4.DLB, 8, False)

                            wWriteLine.WriteLine(OldChunggu)

                        Next

                    End If

                    tDs2 = Nothing
                End If

                '5. 조제지시
                sQry = " SELECT * FROM ge" & dbGFile & " "
                ' Dispensing rows are read from ge using the same patient keys. They are ordered
                ' by date, prescription number and line, and written as D lines after all the
                ' patient's C lines.
                sQry = sQry & vbCrLf & " WHERE ge_week = '" & dbRow("gi_week") & "' "
                sQry = sQry & vbCrLf & " AND ge_saup = '" & dbRow("gi_saup") & "' "
                sQry = sQry & vbCrLf & " AND ge_weibgu = '" & dbRow("gi_weibgu") & "' "
                sQry = sQry & vbCrLf & " AND ge_chart = '" & dbRow("gi_chart") & "' "
                sQry = sQry & vbCrLf & " AND ge_yuhyung = '" & dbRow("gi_yuhyung") & "' "
                sQry = sQry & vbCrLf & " AND ge_ackgubun = '" & dbRow("gi_ackgubun") & "' "
                sQry = sQry & vbCrLf & " AND ge_inymd = '" & dbRow("gi_inymd") & "' "
                sQry = sQry & vbCrLf & " AND ge_gidup = " & dbRow("gi_dup") & " "
                sQry = sQry & vbCrLf & " ORDER BY ge_ymd ASC, ge_gyobu ASC, ge_dup ASC "

                tDs2 = My_SELECT(myCon, sQry, dbGDbName)

                If tDs2.Rows.Count > 0 Then
                    For Each dbRow2 As DataRow In tDs2.Rows
                        Application.DoEvents()
                        If _frmChungGu.subFormEnd Then
                            Exit Sub
                        End If

                        OldChunggu = ""

                        Chung5.ChungguNO = Trim(dbYm) & Format(Val(ChungNo), "0000")
                        OldChunggu = OldChunggu & HLeft(Chung5.ChungguNO, 10, False)

                        Chung5.Ilyun = Format(Val(dbRow("gi_ilyun")), "00000")
                        OldChunggu = OldChunggu & HLeft(Chung5.Ilyun, 5, False)

                        Chung5.Naeyokgu = "D"
                        OldChunggu = OldChunggu & HLeft(Chung5.Naeyokgu, 1, False)

                        ' The prescription key is ge_ymd followed by ge_gyobu padded to five
                        ' digits, thirteen characters for an eight-character date. Serial 42, for
                        ' example, becomes "00042" after the date.
                        Chung5.Gyobu = Trim(dbRow2("ge_ymd") & "") & Format(Val(dbRow2("ge_gyobu") & ""), "00000")
                        OldChunggu = OldChunggu & HLeft(Chung5.Gyobu, 13, False)

                        Chung5.Ilsu = Format(Val(dbRow2("ge_ilsu")), "000")
                        OldChunggu = OldChunggu & HLeft(Chung5.Ilsu, 3, False)

                        Chung5.Jojehaesu = Format(Val(dbRow2("ge_jojehaesu")), "00")
                        OldChunggu = OldChunggu & HLeft(Chung5.Jojehaesu, 2, False)

                        Chung5.LineNO = Format(Val(dbRow2("ge_dup")), "0000") '행번호
                        OldChunggu = OldChunggu & HLeft(Chung5.LineNO, 4, False)

                        Chung5.Yakgu = Trim(dbRow2("ge_yakgu") & "")
                        OldChunggu = OldChunggu & HLeft(Chung5.Yakgu, 1, False)

                        Chung5.Code = Trim(dbRow2("ge_ycode") & "")
                        OldChunggu = OldChunggu & HLeft(Chung5.Code, 9, False)

                        ' ge_ilto goes to the nine-digit field with four implied decimals, so 0.5
                        ' becomes "00000.5000" and then "000005000". ge_haesu and ge_chongto are
                        ' whole-number fields of two and three digits.
                        Chung5.hToyak = Replace(Format(Val(dbRow2("ge_ilto")), "00000.0000"), ".", "")
                        OldChunggu = OldChunggu & HLeft(Chung5.hToyak, 9, False)

                        Chung5.Haesu = Format(Val(dbRow2("ge_haesu")), "00")
                        OldChunggu = OldChunggu & HLeft(Chung5.Haesu, 2, False)

                        Chung5.Chongto = Format(Val(dbRow2("ge_chongto")), "000")
                        OldChunggu = OldChunggu & HLeft(Chung5.Chongto, 3, False)

                        wWriteLine.WriteLine(OldChunggu)

                    Next

                End If

                tDs2 = Nothing

                ' Remark rows are read from gc using the same patient keys and are written last,
                ' as E lines.
                sQry = " SELECT * FROM gc" & dbGFile & " "
                sQry = sQry & vbCrLf & " WHERE gc_week = '" & dbRow("gi_week") & "' "
                sQry = sQry & vbCrLf & " AND gc_saup = '" & dbRow("gi_saup") & "' "
                sQry = sQry & vbCrLf & " AND gc_weibgu = '" & dbRow("gi_weibgu") & "' "
                sQry = sQry & vbCrLf & " AND gc_chart = '" & dbRow("gi_chart") & "' "
                sQry = sQry & vbCrLf & " AND gc_yuhyung = '" & dbRow("gi_yuhyung") & "' "
                sQry = sQry & vbCrLf & " AND gc_ackgubun = '" & dbRow("gi_ackgubun") & "' "
                sQry = sQry & vbCrLf & " AND gc_inymd = '" & dbRow("gi_inymd") & "' "
                sQry = sQry & vbCrLf & " AND gc_gidup = " & dbRow("gi_dup") & " "
                sQry = sQry & vbCrLf & " ORDER BY gc_spgubun ASC, gc_etc1 ASC, gc_gndup ASC, gc_spcode ASC, gc_dup ASC "

                tDs2 = My_SELECT(myCon, sQry, dbGDbName)

                If tDs2.Rows.Count > 0 Then
                    For Each dbRow2 As DataRow In tDs2.Rows
                        Application.DoEvents()
                        If _frmChungGu.subFormEnd Then
                            Exit Sub
                        End If

                        OldChunggu = ""

                        Chung6.ChungguNO = Trim(dbYm) & Format(Val(ChungNo), "0000")
                        OldChunggu = OldChunggu & HLeft(Chung6.ChungguNO, 10, False)

                        Chung6.Ilyun = Format(Val(dbRow("gi_ilyun")), "00000")
                        OldChunggu = OldChunggu & HLeft(Chung6.Ilyun, 5, False)

                        Chung6.Naeyokgu = "E"
                        OldChunggu = OldChunggu & HLeft(Chung6.Naeyokgu, 1, False)

                        Chung6.spGubun = Trim(dbRow2("gc_spgubun") & "")
                        OldChunggu = OldChunggu & HLeft(Chung6.spGubun, 1, False)


                        ' The prescription key is taken from gc_etc1 only for spGubun "3" and "4",
                        ' and the line number from gc_gndup only for "2" and "3". Other kinds
                        ' write a blank key or "0000".
                        Chung6.Gyobu = ""
                        If Trim(Chung6.spGubun) = "3" Or Trim(Chung6.spGubun) = "4" Then
                            Chung6.Gyobu = Trim(dbRow2("gc_etc1") & "")
                        End If

                        OldChunggu = OldChunggu & HLeft(Chung6.Gyobu, 13, False)

                        Chung6.LineNO = "0000" '행번호
                        If Trim(Chung6.spGubun) = "2" Or Trim(Chung6.spGubun) = "3" Then
                            Chung6.LineNO = Format(Val(dbRow2("gc_gndup")), "0000")
                        End If

                        OldChunggu = OldChunggu & HLeft(Chung6.LineNO, 4, False)

                        Chung6.spCode = Trim(dbRow2("gc_spcode") & "")
                        OldChunggu = OldChunggu & HLeft(Chung6.spCode, 5, False)

                        ' Line breaks inside the remark are replaced by spaces so each E record
                        ' stays on one output line. The field is 700 characters wide.
                        Chung6.Chamgo = Replace(Trim(dbRow2("gc_chamgo") & ""), vbCrLf, " ")
                        OldChunggu = OldChunggu & HLeft(Chung6.Chamgo, 700, False)

                        wWriteLine.WriteLine(OldChunggu)

                    Next

                End If

                tDs2 = Nothing
                ' Progress is the share of this type's patients processed so far; for example, k =
                ' 1 of s = 4 shows "25%". It starts again from zero for each type.
                cBar.ProgressText = CStr(CLng((k / s) * 100)) & "%"

            Next
            '=================================================================================루프
            tDs = Nothing

            Finally
            ' The writer is closed here on every path out of the Try. After an early exit, the
            ' file on disk holds only the lines written before that exit.
            wWriteLine.Close()
            End Try

            ' Reached only after every patient of this type has been written. From here on the run
            ' counts as successful, even if a later type ends at the diagnosis-limit jump.
            ediEnding = True

            ' Advances to the next two-digit type code, e.g. "04" to "05".
            cYuhyung = Format(CInt(cYuhyung) + 1, "00")
        Loop

' Reached when the loop ends or from the 40-diagnosis jump. The message depends only on ediEnding,
' so a run in which IlyunAdd skipped every type reports failure.
Chung5Exit:
        cBar.Visible = False

        If ediEnding = True Then
            Msg("EDI 준비작업이 완료되었습니다.!!!", MessageBoxButtons.OK, 1, "")
        Else
            Msg("EDI 준비작업이 실패하였습니다.!!!", MessageBoxButtons.OK, 1, "")
        End If

    End Sub


End Class
