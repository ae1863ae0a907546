Imports cspModCommon.modCommon
Imports cspModComSpread

Imports System.Data.OleDb

''' <summary>
''' Form that lists records from the gi table for the business, group and pair of type codes held in
''' deR. For each gi row it adds detail from the matching gs and gn rows, then fills two sheets: one
''' header row per gi record on sheet 0, and one row per detail line on sheet 1. deR must be
''' assigned, and firstSetting called, before any button is used.
''' </summary>
Public Class frmEDIWDRGList
  ''' <summary>
  ''' One row of sheet 0, rebuilt for every gi record; clR holds that record's gn detail lines from
  ''' index 1 upward, with index 0 left as an empty slot.
  ''' </summary>
  Private Structure wDRGListRecord
    Dim Week As String
    Dim Section As String
    Dim Saup As String
    Dim Weibgu As String
    Dim Chart As String
    Dim Yuhyung As String
    Dim ackGubun As String
    Dim Inymd As String
    Dim Dup As Long
    Dim Ilyun As String
    Dim Yoyangkiho As String
    Dim Suname As String
    Dim sYuhyung As String
    Dim Startymd As String
    Dim skCode1 As String
    Dim skCode2 As String
    Dim Kwamok As String
    Dim vCode As String
    Dim Result As String
    Dim IbLoad As String
    Dim Ilsu As Long
    Dim Kumak1 As Double
    Dim Kumak2 As Double
    Dim gasanPer As Double
    Dim gasanKumak As Double
    Dim Chong As Double
    Dim Bon As Double
    Dim Chung As Double
    Dim ctKumak As Double
    Dim mriKumak As Double
    Dim sonoKumak As Double
    Dim firstDate As String
    Dim chongKumak As Double
    Dim aChongKumak As Double
    Dim sKumak As Double
    Dim bChongKumak As Double
    Dim wardKumak As Double
    Dim clR() As codeListRecord
  End Structure

  ''' <summary>
  ''' One row of sheet 1; Ilyun, Yoyangkiho, Chart and Suname are copied from the parent record so
  ''' each detail row carries the patient's identifying columns.
  ''' </summary>
  Private Structure codeListRecord
    Dim Ilyun As String
    Dim Yoyangkiho As String
    Dim Chart As String
    Dim Suname As String
    dim hCode as string
    Dim mCode As String
    Dim Yakgu As String
    Dim yCode As String
    Dim yMyung As String
    Dim Gasan As String
    Dim Danga As Double
    Dim gasanPer As Double
    Dim Ilto As Double
    Dim hToyak As Double
    Dim Chongto As Long
    Dim Kumak As Double
    Dim Gu As String
    Dim selectYn As String
    Dim sKumak As Double
  End Structure


  ''' <summary>
  ''' Supplies the labels, the table suffix dbGFile, the database name dbGDbName and every filter
  ''' value used by the queries, so it must be set before firstSetting or any search.
  ''' </summary>
  public deR as DBEntri
  ''' <summary>
  ''' Printer chosen in printerSet; while empty, printToPaper leaves the sheet's printer setting
  ''' untouched.
  ''' </summary>
  Private prName As String = ""
  
  ''' <summary>
  ''' Copies deR into the header labels; lblYm formats the numeric dbYm, so "202403" becomes "2024년
  ''' 03월". Always returns True.
  ''' </summary>
  Public Function firstSetting() As Boolean
    SpreadSetCursor(Me)

    lblSaup.Text = deR.dbSaup & " 사업자"
    lblYm.Text = Format(Val(deR.dbYm), "0000년 00월")
    lblChasu.Text = deR.dbChasu

    Return True
  End Function

  ''' <summary>
  ''' Clears both sheets, queries gi, then for each row fills wdlR, calls gsRead and gnRead, and
  ''' appends to sheet 0 and sheet 1. gnRead must run before listSpreadInsert because it accumulates
  ''' sonoKumak. Returns False with both sheets empty when no gi row matches, otherwise True.
  ''' </summary>
  Private Function listload() As Boolean
    Dim Ds As DataTable
    Dim cm As String
    Dim i As Long
    Dim j As Long

    Dim wdlR As wDRGListRecord
    wdlR = New wDRGListRecord

    ' The insert routines append after the last non-empty row, so both sheets are emptied here to
    ' make a repeated search replace the list instead of extending it.
    sprList.Sheets(0).RowCount = 0
    sprList.Sheets(1).RowCount = 0

    cm = " SELECT * FROM gi" & deR.dbGFile & " "
    cm = cm & vbCrLf & " WHERE gi_saup = '" & deR.dbSaup & "' "
    cm = cm & vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
    cm = cm & vbCrLf & " AND gi_yuhyung IN ( '" & deR.dbSYuhyung & "', '" & deR.dbEYuhyung & "' ) "
    ' This ordering fixes the row order on both sheets, since the detail rows are written in step
    ' with their header row.
    cm = cm & vbCrLf & " ORDER BY gi_yuhyung ASC, gi_ilyun ASC, gi_chart ASC, gi_dup ASC "

    Ds = My_SELECT(myCon, cm, deR.dbGDbName)

    With Ds
      If .Rows.Count = 0 Then
        Ds = Nothing
        Return False
      End If

      i = 0
      j = .Rows.Count
      For Each r As DataRow In Ds.Rows
        ' Lets the form repaint and the progress bar update while the loop runs.
        Application.DoEvents()
        cBar.Visible = True
        cBar.IsRunning = True

        i = i + 1

        ' The same variable is reused for every row, so all fields are reset first; otherwise a
        ' value such as skCode2 would carry over from the previous patient when gsRead finds no
        ' second row.
        wdlRecordClear(wdlR)

        wdlR.Week = Trim(r("gi_week") & "")
        wdlR.Section = Trim(r("gi_section") & "")
        wdlR.Saup = Trim(r("gi_saup") & "")
        wdlR.Weibgu = Trim(r("gi_weibgu") & "")
        wdlR.Chart = Trim(r("gi_chart") & "")
        wdlR.Yuhyung = Trim(r("gi_yuhyung") & "")
        wdlR.ackGubun = Trim(r("gi_ackgubun") & "")
        wdlR.Inymd = Trim(r("gi_inymd") & "")
        ' Numeric columns are assigned straight from the row without the & "" used for text, so
        ' these columns are expected to hold values.
        wdlR.Dup = r("gi_dup")
        wdlR.Ilyun = Trim(r("gi_ilyun") & "")
        ' The Yoyangkiho value is looked up by business through WKSREC rather than read from the
        ' gi row.
        wdlR.Yoyangkiho = WKSREC(wdlR.Saup).Yoyangno
        wdlR.Suname = Trim(r("gi_suname") & "")

        ' Val drops leading zeros, so a type code "03" is shown as "3".
        wdlR.sYuhyung = Val(wdlR.Yuhyung)

        wdlR.Ilsu = r("gi_kigan")
        wdlR.Kumak1 = r("gi_1hap")
        wdlR.Kumak2 = r("gi_2hap")
        wdlR.gasanPer = r("gi_gasanyul")
        wdlR.gasanKumak = r("gi_gasankum")
        wdlR.Chong = r("gi_chong")
        wdlR.Bon = r("gi_bon")
        wdlR.Chung = r("gi_chung")
        wdlR.ctKumak = r("gi_ctchong")
        wdlR.mriKumak = r("gi_mrichong")
        ' Starts at zero; gnRead adds qualifying line amounts to it. sKumak and wardKumak stay
        ' zero and are shown as 0.
        wdlR.sonoKumak = 0
        wdlR.firstDate = Trim(r("gi_etc4") & "")
        wdlR.chongKumak = r("gi_chongkumak")
        wdlR.aChongKumak = r("gi_achong")
        wdlR.sKumak = 0
        wdlR.bChongKumak = r("gi_bchong")
        wdlR.wardKumak = 0

        gsRead(wdlR)

        gnRead(wdlR)

        listSpreadInsert(wdlR)
        codeSpreadInsert(wdlR)

        ' Percent of rows done; for example, row 3 of 8 gives 37.5, which CLng rounds to 38.
        cBar.ProgressText = CLng(i / j * 100) & "%"

      Next

      Ds = Nothing
      cBar.Visible = False

    End With

    Return True

  End Function

  ''' <summary>
  ''' Reads gs rows matching the gi record on every key column plus gs_gidup = gi dup, keeping only
  ''' gs_dup below 3. The dup 1 row fills the start date, first code, kwamok, special code, result
  ''' and ibgyungro. Any other row fills skCode2, and fills vCode only while it is still blank.
  ''' Because dup 1 sets vCode unconditionally, its special code always wins.
  ''' </summary>
  Private Sub gsRead(ByRef wdlR As wDRGListRecord)
    Dim Ds As DataTable
    Dim cm As String

    cm = " SELECT * FROM gs" & deR.dbGFile & " "
    cm = cm & vbCrLf & " WHERE gs_week = '" & wdlR.Week & "' "
    cm = cm & vbCrLf & " AND gs_saup = '" & wdlR.Saup & "' "
    cm = cm & vbCrLf & " AND gs_weibgu = '" & wdlR.Weibgu & "' "
    cm = cm & vbCrLf & " AND gs_chart = '" & wdlR.Chart & "' "
    cm = cm & vbCrLf & " AND gs_yuhyung = '" & wdlR.Yuhyung & "' "
    cm = cm & vbCrLf & " AND gs_ackgubun = '" & wdlR.ackGubun & "' "
    cm = cm & vbCrLf & " AND gs_inymd = '" & wdlR.Inymd & "' "
    cm = cm & vbCrLf & " AND gs_gidup = " & wdlR.Dup & " "
    cm = cm & vbCrLf & " AND gs_dup < 3 "
    cm = cm & vbCrLf & " ORDER BY gs_dup ASC "

    Ds = My_SELECT(myCon, cm, deR.dbGDbName)

    With Ds
      If .Rows.Count = 0 Then
        Ds = Nothing
        ' With no matching gs row, the fields keep the empty values set by wdlRecordClear.
        Exit Sub
      End If

      For Each r As DataRow In Ds.Rows

        If r("gs_dup") = 1 Then
          wdlR.Startymd = Trim(r("gs_ymd") & "")
          wdlR.skCode1 = Trim(r("gs_skcode") & "")
          wdlR.Kwamok = Trim(r("gs_kwamok") & "")
          wdlR.vCode = Trim(r("gs_specialcode") & "")
          wdlR.Result = Trim(r("gs_result") & "")
          wdlR.IbLoad = Trim(r("gs_ibgyungro") & "")

        Else
          wdlR.skCode2 = Trim(r("gs_skcode") & "")

          If Trim(wdlR.vCode) = "" Then
            wdlR.vCode = Trim(r("gs_specialcode") & "")
          End If

        End If
      Next
    End With

    Ds = Nothing
  End Sub

  ''' <summary>
  ''' Reads gn detail lines for the same key, excluding yakgu '0', and appends each one to wdlR.clR.
  ''' The line's gasanPer takes the header's rate only when Gasan is "2". Lines with hCode "03" or
  ''' "04", Yakgu "3" and Gasan "1" take Ilto from gn_haesu and also set hToyak; every other line
  ''' takes gn_ilto and leaves hToyak at 0.
  ''' </summary>
  Private Sub gnRead(ByRef wdlR As wDRGListRecord)
    Dim Ds As DataTable
    Dim cm As String

    cm = " SELECT * FROM gn" & deR.dbGFile & " "
    cm = cm & vbCrLf & " WHERE gn_week = '" & wdlR.Week & "' "
    cm = cm & vbCrLf & " AND gn_saup = '" & wdlR.Saup & "' "
    cm = cm & vbCrLf & " AND gn_weibgu = '" & wdlR.Weibgu & "' "
    cm = cm & vbCrLf & " AND gn_chart = '" & wdlR.Chart & "' "
    cm = cm & vbCrLf & " AND gn_yuhyung = '" & wdlR.Yuhyung & "' "
    cm = cm & vbCrLf & " AND gn_ackgubun = '" & wdlR.ackGubun & "' "
    cm = cm & vbCrLf & " AND gn_inymd = '" & wdlR.Inymd & "' "
    cm = cm & vbCrLf & " AND gn_gidup = " & wdlR.Dup & " "
    cm = cm & vbCrLf & " AND gn_yakgu <> '0' "
    cm = cm & vbCrLf & " ORDER BY gn_dup ASC "

    Ds = My_SELECT(myCon, cm, deR.dbGDbName)

    With Ds
      If .Rows.Count = 0 Then
        Ds = Nothing
        Exit Sub
      End If

      Dim i As Long

      Dim tCode As String
      Dim tSGubun As String

      i = 0

      For Each r As DataRow In Ds.Rows
        Application.DoEvents

        tCode = Trim(r("gn_etc1") & "")
        tSGubun = Trim(r("gn_etc2") & "")

        i = i + 1
        ' The array grows to i, so the first line lands at index 1; index 0, created by
        ' wdlRecordClear, stays empty and codeSpreadInsert skips it.
        ReDim Preserve wdlR.clR(i)

        With wdlR.clR(i)
          .Ilyun = wdlR.Ilyun
          .Yoyangkiho = wdlR.Yoyangkiho
          .Chart = wdlR.Chart
          .Suname = wdlR.Suname
          .hCode = Trim(r("gn_ehcode") & "")
          .mCode = Trim(r("gn_emcode") & "")
          .Yakgu = Trim(r("gn_yakgu") & "")
          .yCode = Trim(r("gn_ycode") & "")
          .yMyung = Trim(r("gn_myung") & "")
          .Gasan = Trim(r("gn_gasangu") & "")
          .Danga = r("gn_danga")
          .gasanPer = 0
          ' For example, a header rate of 20 gives 20 on a Gasan "2" line and 0 on a Gasan "1"
          ' line.
          If Trim(.Gasan) = "2" Then
            .gasanPer = wdlR.gasanPer
          End If
          If (Trim(.hCode) = "03" Or Trim(.hCode) = "04") And Trim(.Yakgu) = "3" And Trim(.Gasan) = "1" Then
            .Ilto = r("gn_haesu")
            .hToyak = r("gn_toyak")
          Else
            .Ilto = r("gn_ilto")
          End If
          .Chongto = r("gn_chongto")
          .Kumak = r("gn_kumak")
          .Gu = ""
          .selectYn = ""
          .sKumak = 0

          ' For example, two lines with etc1 "09", etc2 "31" and "35", and amounts 10000 and 5000,
          ' add 15000 to sonoKumak, which is shown in column 22 of sheet 0.
          If Trim(tCode) = "09" And Microsoft.VisualBasic.Left(tSGubun, 1) = "3" Then
            wdlR.sonoKumak = wdlR.sonoKumak + r("gn_kumak")
          End If

        End With

      Next

    End With

    Ds = Nothing
  End Sub

  ''' <summary>
  ''' Appends one row to sheet 0. GetLastNonEmptyRow returns -1 on an empty sheet, so the first
  ''' record goes to row 0. Amounts use "#,0", so 1234567 shows as "1,234,567"; Ilsu and gasanPer
  ''' are written unformatted.
  ''' </summary>
  Private Sub listSpreadInsert(wdlR As wDRGListRecord)
    Dim sheet1 As FarPoint.Win.Spread.SheetView
    sheet1 = sprList.Sheets(0)

    Dim last As Long
    last = sheet1.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
    sheet1.RowCount = last + 1

    sheet1.Cells(last, 0).Text = wdlR.Ilyun
    sheet1.Cells(last, 1).Text = wdlR.Yoyangkiho
    sheet1.Cells(last, 2).Text = wdlR.Chart
    sheet1.Cells(last, 3).Text = wdlR.Suname
    sheet1.Cells(last, 4).Text = wdlR.sYuhyung
    sheet1.Cells(last, 5).Text = wdlR.Startymd
    sheet1.Cells(last, 6).Text = wdlR.skCode1
    sheet1.Cells(last, 7).Text = wdlR.skCode2
    sheet1.Cells(last, 8).Text = wdlR.Kwamok
    sheet1.Cells(last, 9).Text = wdlR.vCode
    sheet1.Cells(last, 10).Text = wdlR.Result
    sheet1.Cells(last, 11).Text = wdlR.IbLoad
    sheet1.Cells(last, 12).Text = wdlR.Ilsu
    sheet1.Cells(last, 13).Text = Format(wdlR.Kumak1, "#,0")
    sheet1.Cells(last, 14).Text = Format(wdlR.Kumak2, "#,0")
    sheet1.Cells(last, 15).Text = wdlR.gasanPer
    sheet1.Cells(last, 16).Text = Format(wdlR.gasanKumak, "#,0")
    sheet1.Cells(last, 17).Text = Format(wdlR.Chong, "#,0")
    sheet1.Cells(last, 18).Text = Format(wdlR.Bon, "#,0")
    sheet1.Cells(last, 19).Text = Format(wdlR.Chung, "#,0")
    sheet1.Cells(last, 20).Text = Format(wdlR.ctKumak, "#,0")
    sheet1.Cells(last, 21).Text = Format(wdlR.mriKumak, "#,0")
    sheet1.Cells(last, 22).Text = Format(wdlR.sonoKumak, "#,0")
    sheet1.Cells(last, 23).Text = wdlR.firstDate
    sheet1.Cells(last, 24).Text = Format(wdlR.chongKumak, "#,0")
    sheet1.Cells(last, 25).Text = Format(wdlR.aChongKumak, "#,0")
    sheet1.Cells(last, 26).Text = Format(wdlR.sKumak, "#,0")
    sheet1.Cells(last, 27).Text = Format(wdlR.bChongKumak, "#,0")
    sheet1.Cells(last, 28).Text = Format(wdlR.wardKumak, "#,0")

  End Sub

  ''' <summary>
  ''' Writes clR(1) through clR(UBound) as consecutive rows on sheet 1, starting below the last data
  ''' row. A record with no gn lines has UBound 0, so the loop body never runs and only its sheet 0
  ''' row appears.
  ''' </summary>
  Private Sub codeSpreadInsert(wdlR As wDRGListRecord)
    Dim ii As Long
    Dim sheet1 As FarPoint.Win.Spread.SheetView
    sheet1 = sprList.Sheets(1)

    Dim i As Long
    Dim last As Long

    last = sheet1.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
    For ii = 1 To UBound(wdlR.clR)
      i = ii
      sheet1.RowCount = last + 1
      sheet1.Cells(last, 0).Text = wdlR.clR(i).Ilyun
      sheet1.Cells(last, 1).Text = wdlR.clR(i).Yoyangkiho
      sheet1.Cells(last, 2).Text = wdlR.clR(i).Chart
      sheet1.Cells(last, 3).Text = wdlR.clR(i).Suname
      sheet1.Cells(last, 4).Text = wdlR.clR(i).hCode
      sheet1.Cells(last, 5).Text = wdlR.clR(i).mCode
      sheet1.Cells(last, 6).Text = wdlR.clR(i).Yakgu
      sheet1.Cells(last, 7).Text = wdlR.clR(i).yCode
      sheet1.Cells(last, 8).Text = wdlR.clR(i).yMyung
      sheet1.Cells(last, 9).Text = wdlR.clR(i).Gasan
      sheet1.Cells(last, 10).Text = Format(Val(wdlR.clR(i).Danga), "#,0")
      sheet1.Cells(last, 11).Text = wdlR.clR(i).gasanPer
      sheet1.Cells(last, 12).Text = wdlR.clR(i).Ilto
      sheet1.Cells(last, 13).Text = wdlR.clR(i).hToyak
      sheet1.Cells(last, 14).Text = wdlR.clR(i).Chongto
      sheet1.Cells(last, 15).Text = Format(Val(wdlR.clR(i).Kumak), "#,0")
      sheet1.Cells(last, 16).Text = wdlR.clR(i).Gu
      sheet1.Cells(last, 17).Text = wdlR.clR(i).selectYn
      sheet1.Cells(last, 18).Text = wdlR.clR(i).sKumak
      last = last + 1

    Next

    sheet1 = Nothing
  End Sub

  Private Sub cmdSearch_Click(sender As Object, e As EventArgs)

  End Sub

  ''' <summary>
  ''' The four buttons share this handler and are told apart by Tag, which must be 0 to 3: search,
  ''' print to paper, export to Excel, choose printer. Any other Tag does nothing.
  ''' </summary>
  Private Sub cmdButtonClick(sender As Object, e As EventArgs) Handles cmdSearch.Click, cmdPrint.Click, cmdExcel.Click, cmdPrinter.Click

    Select Case sender.tag
      Case 0
        listload()
      Case 1
        printToPaper()
      Case 2
        printToExcel()
      Case 3
        printerSet()
    End Select

  End Sub

  ''' <summary>
  ''' Ensures the folder BasePath\wdrg\&lt;dbYm&gt; exists before printToExcel deletes or writes
  ''' files in it.
  ''' </summary>
  Private Sub makeDir()
    Dim wdrgDir As String

    wdrgDir = BasePath & "\wdrg"
    If Not System.IO.Directory.Exists(wdrgDir) Then
      System.IO.Directory.CreateDirectory(wdrgDir)
    End If

    wdrgDir = BasePath & "\wdrg\" & deR.dbYm
    If Not System.IO.Directory.Exists(wdrgDir) Then
      System.IO.Directory.CreateDirectory(wdrgDir)
    End If

  End Sub

  ''' <summary>
  ''' Builds both file paths from dbYm and dbChasu; for example, dbChasu "1" gives names ending in
  ''' "_1차.xls". Does nothing if sheet 0 has no data or the user answers No. Otherwise it removes
  ''' existing files with the same names, saves, and then shows both paths.
  ''' </summary>
  Private Sub printToExcel()
    Dim excelFile1 As String
    Dim excelFile2 As String

    makeDir()

    excelFile1 = BasePath & "\wdrg\" & deR.dbYm & "\완화의료명세서_" & deR.dbChasu & "차.xls"
    excelFile2 = BasePath & "\wdrg\" & deR.dbYm & "\완화의료진료내역_" & deR.dbChasu & "차.xls"

    If sprList.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) < 0 Then
      Msg("출력할 데이터가 없습니다.!!", MessageBoxButtons.OK, 1, "")
      Exit Sub
    End If

    If Msg("엑셀로 저장하시겠습니까?", MessageBoxButtons.YesNo, 0, "") = DialogResult.No Then
      Exit Sub
    End If

    ' Dir returns an empty string for a missing file, so Kill runs only when an earlier export
    ' exists.
    If Dir(excelFile1) <> "" Then
      Kill(excelFile1)
    End If
    If Dir(excelFile2) <> "" Then
      Kill(excelFile2)
    End If

    spreadToExcel(0, excelFile1)
    spreadToExcel(1, excelFile2)

    Msg("엑셀파일로 저장되었습니다.!!" & vbCrLf & vbCrLf & excelFile1 & vbCrLf & excelFile2, MessageBoxButtons.OK, 1, "")

  End Sub

  ''' <summary>
  ''' Saves with the sheet's custom column headers and without formulas.
  ''' </summary>
  Private Sub spreadToExcel(nSheet As Integer, exFile As String)

    sprList.SaveExcel(exFile, FarPoint.Excel.ExcelSaveFlags.SaveCustomColumnHeaders Or
                              FarPoint.Excel.ExcelSaveFlags.NoFormulas)

  End Sub

  ''' <summary>
  ''' Requires data on sheet 0 and a Yes answer. It copies the labels and today's date into a page
  ''' header and prints sheet 0 through a temporary FpSpread. Smart print fits the output to one
  ''' page wide by up to 1000 pages tall.
  ''' </summary>
  Private Sub printToPaper()

    If sprList.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) < 0 Then
      Msg("출력할 데이터가 없습니다.!!", MessageBoxButtons.OK, 1, "")
      Exit Sub
    End If


    Dim ymDate As String
    Dim saup As String
    Dim chasu As String
    Dim ym As String

        Dim prTitle As String
    prTitle = "완화의료리스트"

    If Msg(prTitle & "를 출력하시겠습니까?", MessageBoxButtons.YesNo, 0, "") = DialogResult.No Then
      Exit Sub
    End If

    saup = lblSaup.Text
    ymDate = Format(Date.Today, "yyyy년 MM월 dd일")
    chasu = Trim(lblChasu.Text)
    ym = Trim(lblYm.Text)

    Dim printSpread As New FarPoint.Win.Spread.FpSpread
    printSpread.Sheets.Add(sprList.Sheets(0))

    With printSpread.Sheets(0).PrintInfo
      .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Show
      .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Show
      .ShowColor = True
      .ShowBorder = True
      .ShowShadows = True
      .Margin.Top = 50
      If prName <> "" Then .Printer = prName

      Dim rules As New FarPoint.Win.Spread.SmartPrintRulesCollection
      rules.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.All))
      ' First best-fits columns; this rule then scales from 1 down to no less than 0.3 in steps of
      ' 0.01 until the width fits.
      rules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1, 0.3, 0.01))
      .SmartPrintRules = rules
      .SmartPrintPagesWide = 1
      .SmartPrintPagesTall = 1000
      .UseSmartPrint = True

      .Centering = FarPoint.Win.Spread.Centering.Horizontal

      ' Header codes: /c, /l and /r align; /fn, /fz and /fb1 set font name, size and bold; /n
      ' starts a new line; /p and /pc print the page number and page count.
      .Header = "/c/fn""돋움""/fz""16""/fb1" & prTitle & "/n /n" &
                    "/fn""돋움""/fz""10""/L" & saup & Space(5) & "/fn""돋움""/fz""10""출력일자 :" & ymDate & Space(30) &
                    "/fn""돋움""/fz""10""청구년월 :" & ym & Space(20) &
                    "/fn""돋움""/fz""10""청구차수 :" & chasu & "/r" &
                    "/fn""돋움""/fz""10""Page : /p" & "//" & "/pc" & "/n /n"

    End With


    printSpread.SafePrint(printSpread, 0)

  End Sub

  ''' <summary>
  ''' Stores the printer picked in the dialog for later use by printToPaper. Cancelling keeps the
  ''' previous choice, and an exception is shown as a message.
  ''' </summary>
  Private Sub printerSet()
    Dim pd As New System.Windows.Forms.PrintDialog

    Try
      If pd.ShowDialog() = DialogResult.OK Then
        prName = pd.PrinterSettings.PrinterName
      End If
    Catch ex As Exception
      Msg(ex.Message, MessageBoxButtons.OK, 1, "")
    End Try

  End Sub

  Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
    Me.Close()

  End Sub

  ''' <summary>
  ''' Resets every field. clR is cleared and then redimensioned to a single empty element, so UBound
  ''' is 0 and gnRead's first append lands at index 1.
  ''' </summary>
  Private Sub wdlRecordClear(ByRef wdlR As wDRGListRecord)

    wdlR.Week = ""
    wdlR.Section = ""
    wdlR.Saup = ""
    wdlR.Weibgu = ""
    wdlR.Chart = ""
    wdlR.Yuhyung = ""
    wdlR.ackGubun = ""
    wdlR.Inymd = ""
    wdlR.Dup = 0
    wdlR.Ilyun = ""
    wdlR.Yoyangkiho = ""
    wdlR.Suname = ""
    wdlR.sYuhyung = ""
    wdlR.Startymd = ""
    wdlR.skCode1 = ""
    wdlR.skCode2 = ""
    wdlR.Kwamok = ""
    wdlR.vCode = ""
    wdlR.Result = ""
    wdlR.IbLoad = ""
    wdlR.Ilsu = 0
    wdlR.Kumak1 = 0
    wdlR.Kumak2 = 0
    wdlR.gasanPer = 0
    wdlR.gasanKumak = 0
    wdlR.Chong = 0
    wdlR.Bon = 0
    wdlR.Chung = 0
    wdlR.ctKumak = 0
    wdlR.mriKumak = 0
    wdlR.sonoKumak = 0
    wdlR.firstDate = ""
    wdlR.chongKumak = 0
    wdlR.aChongKumak = 0
    wdlR.sKumak = 0
    wdlR.bChongKumak = 0
    wdlR.wardKumak = 0
    wdlR.clR = Nothing
    ReDim Preserve wdlR.clR(0)

  End Sub

  Private Sub clRecordClear(clR As codeListRecord)
    clR.Ilyun = ""
    clR.Yoyangkiho = ""
    clR.Chart = ""
    clR.Suname = ""
    clR.hCode = ""
    clR.mCode = ""
    clR.Yakgu = ""
    clR.yCode = ""
    clR.yMyung = ""
    clR.Gasan = ""
    clR.Danga = 0
    clR.gasanPer = 0
    clR.Ilto = 0
    clR.hToyak = 0
    clR.Chongto = 0
    clR.Kumak = 0
    clR.Gu = ""
    clR.selectYn = ""
    clR.sKumak = 0
  End Sub

End Class
