' Builds a monthly claim-summary sheet on the sprGT spreadsheet and lets the user print it or save
' it as Excel or CSV. A search clears the sheet, then jogunSet takes the conditions from the
' parent claim form into deR, creates the working tables, and fills ivR with clinic header data.
' It then adds one amount row per insurance type through dataLoad. gtDisplay then copies ivR into
' fixed cells of the sheet. Printing and export read only what is already on the sheet, so they
' reflect the last search.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports cspModels.Commons
Imports FarPoint.Win.Spread.Model
Imports cspModels.RecordModels
Imports cspModCommon.modCommon
Imports cspModCommon
Imports cspModComSpread.modComSpread
Imports cspModels
Imports Newtonsoft.Json
Imports GrapeCity.Win.PluginInputMan
Imports cspControls
Imports DevComponents.DotNetBar
Imports DevExpress.XtraLayout.Demos
Imports AxXtremeSuiteControls.AxTaskPanel
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraEditors
Imports DevExpress.Office.History
Imports cspDrawPrint
Imports ComPublic.Analysis

Partial Public Class frmChungHyunHyang
    Inherits DevComponents.DotNetBar.OfficeForm

    Private clsDraw As New clsDrawPrint

    ''' <summary>
    ''' Keeps the parent claim form, because jogunSet asks it for the search conditions each time a
    ''' search runs.
    ''' </summary>
    Public Sub New(ByVal frmChungGu As frmChungGu)

        ' 폼 디자이너에 필요
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 작업을 추가하십시오.
        _frmChungGu = frmChungGu

    End Sub

    Private Sub frmChungHyungHyang_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Picks the data directory for the current business unit and creates the five working tables
    ''' used by the lookups. The directory comes from Setup39 or Setup38 when the unit's kSetup11 is
    ''' "Y", otherwise from DiskDir or GdiskDir. Inpatient (dbWeibgu "1") takes the first of each
    ''' pair. The unit code is appended to the lowercased, trimmed path.
    ''' </summary>
    Private Sub baseLoad()
        Dim sPath As String
        If WKSREC(deR.dbSaup).kSetup11 = "Y" Then
            If deR.dbWeibgu = "1" Then
                sPath = LCase(Trim(WSREC.Setup39)) & deR.dbSaup
            Else
                sPath = LCase(Trim(WSREC.Setup38)) & deR.dbSaup
            End If
        Else
            If deR.dbWeibgu = "1" Then
                sPath = LCase(Trim(WSREC.DiskDir)) & deR.dbSaup
            Else
                sPath = LCase(Trim(WSREC.GdiskDir)) & deR.dbSaup
            End If
        End If
        ' The five tables share the dbGFile suffix and differ only in the gi, gs, gt, ge and gn
        ' prefixes. dataLoad later reads the "gi" one.
        Call TableCreate(myCon, "gumsaek", sPath, "gi" & deR.dbGFile)
        Call TableCreate(myCon, "gumsaek", sPath, "gs" & deR.dbGFile)
        Call TableCreate(myCon, "gumsaek", sPath, "gt" & deR.dbGFile)
        Call TableCreate(myCon, "gumsaek", sPath, "ge" & deR.dbGFile)
        Call TableCreate(myCon, "gumsaek", sPath, "gn" & deR.dbGFile)

    End Sub

    ''' <summary>
    ''' Blanks the cells that gtDisplay fills, so the previous result does not show through when the
    ''' new search returns fewer rows or no data.
    ''' </summary>
    Private Sub spreadClear()
        Dim nRow As Integer = 0

        With sprGT.Sheets(0)
            .Cells(0, 10).Text = ""     '년
            .Cells(0, 15).Text = ""     '월
            .Cells(0, 34).Text = ""  '입원

            .Cells(1, 6).Text = ""
            .Cells(1, 15).Text = ""
            .Cells(1, 34).Text = ""
            .Cells(1, 44).Text = ""

            .Cells(2, 6).Text = ""
            .Cells(2, 34).Text = ""

            .Cells(3, 6).Text = ""
            .Cells(3, 34).Text = ""

            .Cells(4, 6).Text = ""
            .Cells(4, 34).Text = ""

            ' Amount rows are sheet rows 6 to 15, which is ten rows. This matches the cap in
            ' gtDisplay, and the columns match the ones written there.
            nRow = 5
            For i As Integer = 1 To 10 Step 1
                nRow = nRow + 1
                .Cells(nRow, 0).Text = ""
                .Cells(nRow, 3).Text = ""
                .Cells(nRow, 6).Text = ""
                .Cells(nRow, 8).Text = ""
                .Cells(nRow, 11).Text = ""
                .Cells(nRow, 15).Text = ""
                .Cells(nRow, 19).Text = ""
                .Cells(nRow, 22).Text = ""
                .Cells(nRow, 25).Text = ""
                .Cells(nRow, 30).Text = ""
                .Cells(nRow, 34).Text = ""
                .Cells(nRow, 38).Text = ""
                .Cells(nRow, 42).Text = ""
                .Cells(nRow, 45).Text = ""
                .Cells(nRow, 48).Text = ""
                .Cells(nRow, 51).Text = ""
                .Cells(nRow, 54).Text = ""
                .Cells(nRow, 57).Text = ""
                .Cells(nRow, 60).Text = ""
            Next i

            .Cells(30, 23).Text = ""
            .Cells(30, 26).Text = ""
            .Cells(30, 28).Text = ""

            .Cells(32, 23).Text = ""

            .Cells(41, 15).Text = ""
            .Cells(42, 15).Text = ""
            .Cells(43, 15).Text = ""
        End With

    End Sub
    ''' <summary>
    ''' The sheet is cleared before the conditions are checked, so a failed or empty search leaves
    ''' the detail cells blank rather than stale.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        spreadClear()

        If jogunSet() Then
            gtDisplay()
        End If
    End Sub
    ''' <summary>
    ''' Writes the header fields and up to ten amount rows from ivR into fixed cell positions of the
    ''' first sheet.
    ''' </summary>
    Private Sub gtDisplay()
        Dim nRow As Integer = 0

        With sprGT.Sheets(0)
            ' Ym is expected as yyyyMM, for example "202403" gives year "2024" and month "03".
            .Cells(0, 10).Text = Strings.Left(ivR.Ym, 4)   '년
            .Cells(0, 15).Text = Mid(ivR.Ym, 5, 2)  '월
            .Cells(0, 34).Text = ""

            .Cells(1, 6).Text = ivR.hosKiho
            .Cells(1, 15).Text = ivR.hosName
            .Cells(1, 34).Text = ivR.hosTel
            .Cells(1, 44).Text = ""

            .Cells(2, 6).Text = ivR.hosJuso
            .Cells(2, 34).Text = ivR.hosPost

            .Cells(3, 6).Text = ivR.hosDamdang
            .Cells(3, 34).Text = ivR.hosDaehang

            .Cells(4, 6).Text = ivR.hosDamdangBirthday
            .Cells(4, 34).Text = ivR.hosDaehangName

            ' The receipt number is located by the cell name rather than by coordinates. After two
            ' loads it holds two numbers separated by a line break.
            CellX(sprGT.Sheets(0), "접수번호", "접수번호").Value = ivR.jupsuNO

            nRow = 5
            ' The loop starts at index 1, so slot 0 of ikR is never shown. dataLoad appends each
            ' new row after the current upper bound.
            For i As Integer = 1 To UBound(Me.ivR.ikR) Step 1
                nRow = nRow + 1
                ' Stops once row 15 is passed, so an eleventh entry would not be displayed.
                If nRow > 15 Then Exit For
                .Cells(nRow, 0).Text = ivR.ikR(i).gubunName
                .Cells(nRow, 3).Text = ivR.ikR(i).weibName
                ' With the "#,###" pattern, 1234567 shows as "1,234,567" and a zero amount shows
                ' as an empty cell.
                .Cells(nRow, 6).Text = Format(ivR.ikR(i).Gunsu, "#,###")
                .Cells(nRow, 8).Text = Format(ivR.ikR(i).gunsuPerKumak, "#,###")
                .Cells(nRow, 11).Text = Format(ivR.ikR(i).chongKumak, "#,###")
                .Cells(nRow, 15).Text = Format(ivR.ikR(i).bonKumak, "#,###")
                .Cells(nRow, 19).Text = Format(ivR.ikR(i).jiwonKuamk, "#,###")
                .Cells(nRow, 22).Text = Format(ivR.ikR(i).jangkKumak, "#,###")
                .Cells(nRow, 25).Text = Format(ivR.ikR(i).chungKumak, "#,###")
                .Cells(nRow, 30).Text = Format(ivR.ikR(i).chaChungKumak, "#,###")
                .Cells(nRow, 34).Text = Format(ivR.ikR(i).allChongKumak, "#,###")
                .Cells(nRow, 38).Text = Format(ivR.ikR(i).bchungKumak, "#,###")
                .Cells(nRow, 42).Text = Format(ivR.ikR(i).uChongKumak, "#,###")
                .Cells(nRow, 45).Text = Format(ivR.ikR(i).bhbonKumak, "#,###")
                .Cells(nRow, 48).Text = Format(ivR.ikR(i).sangKumak, "#,###")
                .Cells(nRow, 51).Text = Format(ivR.ikR(i).pchongKumak, "#,###")
                .Cells(nRow, 54).Text = Format(ivR.ikR(i).pbonKumak, "#,###")
                .Cells(nRow, 57).Text = Format(ivR.ikR(i).pchungKumak, "#,###")
                .Cells(nRow, 60).Text = Format(ivR.ikR(i).pbchungKumak, "#,###")
            Next i

            ' Pymd is the search day in yyyyMMdd form, split into year, month and day cells. For
            ' example "20240315" gives 2024, 03 and 15.
            .Cells(30, 23).Text = Strings.Left(ivR.Pymd, 4)
            .Cells(30, 26).Text = Mid(ivR.Pymd, 5, 2)
            .Cells(30, 28).Text = Mid(ivR.Pymd, 7, 2)

            .Cells(32, 23).Text = ivR.hosDaepyo

            .Cells(41, 15).Text = ""
            .Cells(42, 15).Text = ""
            .Cells(43, 15).Text = ""
        End With

    End Sub
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        spreadPrint(0)
    End Sub

    ''' <summary>
    ''' Prints one sheet landscape, fitted by smart-print rules. It refuses and shows a message when
    ''' the current user's aPrint flag is not "1".
    ''' </summary>
    Private Sub spreadPrint(ByVal nSheet As Integer)

        If Trim(cUsrR.aPrint) <> "1" Then
            Msg(cUsrR.Name & "님은 `출력`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Return
        End If

        Dim sPrintInfo As PrintInfo = sprGT.Sheets(nSheet).PrintInfo

        sPrintInfo.Orientation = PrintOrientation.Landscape
        sPrintInfo.ShowBorder = True
        sPrintInfo.ShowBorder = False
        sPrintInfo.UseMax = True
        sPrintInfo.Margin.Left = 100
        sPrintInfo.Margin.Right = 10
        sPrintInfo.Margin.Top = 100
        sPrintInfo.Margin.Bottom = 0
        sPrintInfo.UseSmartPrint = True

        Dim cols As New SmartPrintRulesCollection
        ' Columns are best-fitted first. Then the scale rule may shrink the page from 100% toward
        ' 60% in 1% steps to make it fit.
        cols.Add(New BestFitColumnRule(ResetOption.Current))
        cols.Add(New ScaleRule(ResetOption.All, 1, 0.6F, 0.01F))
        sPrintInfo.SmartPrintRules = cols
        sPrintInfo.PrintType = PrintType.All
        sprGT.SafePrint(sprGT, nSheet)
    End Sub

    ''' <summary>
    ''' Returns False when the parent form rejects the conditions or when neither insurance type
    ''' yields data. Otherwise ivR is reset and filled.
    ''' </summary>
    Public Function jogunSet() As Boolean

        If _frmChungGu.Jogun(deR) = False Then
            jogunSet = False
            Exit Function
        End If

        Call baseLoad()

        Dim dataFound As Boolean = False
        ' ivR is reset before filling, so rows and receipt numbers from an earlier search are not
        ' carried over. dataLoad appends to it.
        ivR.Initialize()
        With ivR
            .Seosik = "G101"
            .Ym = deR.dbYm
            .Yuhyung = ""
            .Week = deR.dbWeek

            .hosKiho = WKSREC(deR.dbSaup).Yoyangno
            .hosName = WKSREC(deR.dbSaup).SangHo
            .hosTel = WKSREC(deR.dbSaup).TelNo
            .hosPost = WKSREC(deR.dbSaup).PostNo
            .hosJuso = WKSREC(deR.dbSaup).Address
            .hosDamdang = WKSREC(deR.dbSaup).ChungName  '요양기관담당자 
            ' Only the first six characters of the registration number are kept, as the contact
            ' person's date of birth.
            .hosDamdangBirthday = Strings.Left(WKSREC(deR.dbSaup).ChungJuminNo, 6) '요양기관담당자 생년월일
            .hosDaehang = WKSREC(deR.dbSaup).kSetup1 '요양기관대행자 
            .hosDaehangName = WKSREC(deR.dbSaup).kSetup2 '요양기관대행자 성명
            .Pymd = Format(Now(), "yyyyMMdd")
            .hosDaepyo = WKSREC(deR.dbSaup).Daepyo

            ' Loads the start type, then the end type only when the two differ after trimming. For
            ' example "04" to "05" gives two rows, while "04" to "04" gives one.
            If Me.dataLoad(deR.dbSYuhyung) Then dataFound = True
            If Trim(deR.dbSYuhyung) <> Trim(deR.dbEYuhyung) Then
                If Me.dataLoad(deR.dbEYuhyung) Then dataFound = True
            End If

            jogunSet = dataFound
        End With

    End Function

    ''' <summary>
    ''' Maps a one-letter category code, case-insensitively, to its display name. For B, L, W and X
    ''' the name depends on whether Yuhyung is exactly "04". Any unknown code gives "미등록".
    ''' </summary>
    Private Function gubunNameSeek(ByVal dbGubun As String, ByVal Yuhyung As String) As String

        Select Case UCase(dbGubun)
            Case "B"
                If Yuhyung = "04" Then
                    gubunNameSeek = "보험"
                Else
                    gubunNameSeek = "의료급여"
                End If
            Case "I"
                gubunNameSeek = "일반"
            Case "J"
                gubunNameSeek = "자보"
            Case "K"
                gubunNameSeek = "자보(장기)"
            Case "S"
                gubunNameSeek = "산재"
            Case "F"
                gubunNameSeek = "산재(후유)"
            Case "H"
                gubunNameSeek = "보험100%"
            Case "N"
                gubunNameSeek = "정신과정액"
            Case "P"
                gubunNameSeek = "정신과낮병동"
            Case "D"
                gubunNameSeek = "DRG"
            Case "L"
                If Yuhyung = "04" Then
                    gubunNameSeek = "보험(장기)"
                Else
                    gubunNameSeek = "의급(장기)"
                End If
            Case "M"
                gubunNameSeek = "보훈무자격"
            Case "U"
                gubunNameSeek = "보훈(장기)"
            Case "O"
                gubunNameSeek = "DRG(보훈)"
            Case "C"
                gubunNameSeek = "외국인/노숙자"
            Case "W"
                If Yuhyung = "04" Then
                    gubunNameSeek = "보험(호스피스)"
                Else
                    gubunNameSeek = "의급(호스피스)"
                End If
            Case "T"
                gubunNameSeek = "의급투석"
            Case "X"
                If Yuhyung = "04" Then
                    gubunNameSeek = "보험(가정형호스피스)"
                Else
                    gubunNameSeek = "의급(가정형호스피스)"
                End If
            Case Else
                gubunNameSeek = "미등록"
        End Select

    End Function
    ''' <summary>
    ''' Looks up the receipt number for the current conditions and the given type, ignoring entries
    ''' whose cl_dc is '1'. The dbYh code becomes "1" when it is "H" in any case, and "0" otherwise.
    ''' </summary>
    Private Function getJupsuno(ByVal Yuhyung As String) As String
        Dim strSql As String
        strSql = "
      SELECT cl_jupsuno FROM chasulist 
      WHERE cl_yh = @yh
      AND cl_saup = @saup
      AND cl_ym = @ym
      AND cl_weibgu = @weibgu
      AND cl_sde = @sde
      AND cl_gubun = @gubun
      AND cl_chasu = @chasu
      AND cl_yuhyung = @yuhyung
      AND cl_week = @week
      AND cl_dc <> '1' "

        getJupsuno = DpQuerySingle(Of String)(myCon, strSql, New With {
            .yh = If(UCase(deR.dbYh) = "H", "1", "0"),
            .saup = deR.dbSaup,
            .ym = deR.dbYm,
            .weibgu = deR.dbWeibgu,
            .sde = deR.dbSde,
            .gubun = deR.dbGubun,
            .chasu = deR.dbChasu,
            .yuhyung = Yuhyung,
            .week = deR.dbWeek}, "cs2002")

    End Function


    ''' <summary>
    ''' Reads the totals for one insurance type from the "gi" table and appends them to ivR as a new
    ''' amount row. Returns False and adds nothing when the lookup fails or finds no claims.
    ''' </summary>
    Private Function dataLoad(ByVal Yuhyung As String) As Boolean
        Dim tempR As giTotalRecord
        If giTotalSeek(tempR, deR.dbWeek, deR.dbSaup, deR.dbWeibgu, Yuhyung, "gi" & deR.dbGFile, deR.dbGDbName) = False Then
            dataLoad = False
            Exit Function
        End If
        ' This check also guarantees a count of at least 1, so the per-claim division further down
        ' cannot divide by zero.
        If tempR.Count < 1 Then
            dataLoad = False
            Exit Function
        End If
        With ivR
            Dim sJupsuNo As String
            Dim i As Integer = 0
            sJupsuNo = getJupsuno(Yuhyung)

            ' Each receipt number is appended on its own line. The first one gives "A" and the
            ' second gives "A" + line break + "B".
            .jupsuNO &= If(Trim(.jupsuNO) <> "", vbCrLf, "") & sJupsuNo

            i = 0
            i = UBound(.ikR)
            i = i + 1
            ' ReDim Preserve grows the array by one slot and keeps the rows already loaded.
            ReDim Preserve .ikR(i)
            With .ikR(i)
                .Saup = deR.dbSaup
                .Weibgu = deR.dbWeibgu
                .Week = deR.dbWeek
                .Yuhyung = Yuhyung
                .gubunName = gubunNameSeek(deR.dbGubun, Yuhyung)
                .weibName = "외래"
                If Trim(.Weibgu) = "1" Then .weibName = "입원"
                .Gunsu = tempR.Count
                .gunsuPerKumak = 0
                .chongKumak = tempR.chongKumak

                ' Average amount per claim. For example, 1,000,000 over 3 claims gives 333,333.33
                ' before RoundD rounds it.
                .gunsuPerKumak = RoundD(.chongKumak / .Gunsu)
                .bonKumak = tempR.bonKumak
                .jiwonKuamk = tempR.jiwonKumak
                .jangkKumak = tempR.jangKumak
                .chungKumak = tempR.chungKumak
                .chaChungKumak = tempR.chaChungKumak
                .sangKumak = tempR.sangKumak
                .allChongKumak = tempR.allChongKumak
                .bchungKumak = tempR.bChungKumak
                ' uChongKumak is filled from the record's aChongKumak total and feeds sheet column
                ' 42.
                .uChongKumak = tempR.aChongKumak
                .bhbonKumak = tempR.bhBonKumak
                .pchongKumak = tempR.pChongKumak
                .pbonKumak = tempR.pbonKumak
                .pchungKumak = tempR.pChungKumak
                .pbchungKumak = tempR.pbChungKumak
            End With
            dataLoad = True
        End With

    End Function

    ''' <summary>
    ''' Saves the first sheet under a name built from the form title and today's date. Cancelling
    ''' the dialog saves nothing.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Dim fsave As New SaveFileDialog
        Dim strfile As String

        fsave.FileName = Me.Text + "_" + Format(DateTime.Now, "yyyyMMdd")
        fsave.InitialDirectory = Application.StartupPath
        fsave.Title = Me.Text + " 저장"
        fsave.Filter = "(*.xls)|*.xls|(*.csv)|*.csv|All files (*.*)|*.*"
        fsave.FilterIndex = 1
        fsave.RestoreDirectory = True
        If fsave.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        strfile = fsave.FileName
        ' Filter 2 writes comma-separated text with CRLF row breaks and no headers. The xls filter
        ' and "All files" both go through SaveExcel.
        If fsave.FilterIndex = 2 Then
            sprGT.Sheets(0).SaveTextFile(strfile, TextFileFlags.None, IncludeHeaders.None, vbCrLf, ",", "")
        Else
            sprGT.SaveExcel(strfile)
        End If
    End Sub

    Partial Private Structure invoiceKumakRecord
        ''' <summary>
        ''' One amount row of the summary. gtDisplay writes each amount field to its own column,
        ''' from column 6 (Gunsu) through column 60 (pbchungKumak).
        ''' </summary>
        Dim Saup As String
        Dim Weibgu As String
        Dim Week As String
        Dim Yuhyung As String
        Dim gubunName As String
        Dim weibName As String
        Dim Gunsu As Integer
        Dim gunsuPerKumak As Double
        Dim chongKumak As Double
        Dim bonKumak As Double
        Dim jiwonKuamk As Double
        Dim jangkKumak As Double
        Dim chungKumak As Double
        Dim chaChungKumak As Double
        Dim sangKumak As Double
        Dim allChongKumak As Double
        Dim bchungKumak As Double
        Dim uChongKumak As Double
        Dim bhbonKumak As Double
        Dim pchongKumak As Double
        Dim pbonKumak As Double
        Dim pchungKumak As Double
        Dim pbchungKumak As Double
    End Structure
End Class
