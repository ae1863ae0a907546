Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon
Imports cspModComSpread


Partial Public Class frmSimsaAdd
    Inherits DevComponents.DotNetBar.OfficeForm


    'UPGRADE_WARNING: frmSimsaAdd 이벤트는 Event_SprSearch.ComboCloseUp 에 대한 이벤트 처리기를 정의했습니다.
    'UPGRADE_WARNING: frmSimsaAdd 이벤트는 Event_SprSearch.KeyEnter 에 대한 이벤트 처리기를 정의했습니다.


    Public Function firstSetting(ByVal Chasu As String, ByVal Week As String, ByVal Yuhyung As String) As Boolean
        ' Stores the caller's chasu, week and yuhyung in deR and fixes dbChunggu to "2" before
        ' anything loads, because the list and combo queries below read these deR fields. The
        ' function has no path that returns False.
        SpreadSetCursor(Me)
        cspModCommon.TxtSelectALL(txtIlyun, txtJupsuno)
        With deR
            .dbChasu = Chasu
            .dbWeek = Week
            .dbYuhyung = Yuhyung
            .dbChunggu = "2"
        End With
        ' The hemo check box is made visible only for this exact combination of Yoyangno, gubun
        ' "L" and ym. Its CheckedChanged handler reloads the base list with giListLoad's hemo
        ' query.
        If Trim(WKSREC(deR.dbSaup).Yoyangno) = "35280387" And UCase(deR.dbGubun) = "L" And Trim(deR.dbYm) = "202302" Then
            chkHemo.Visible = True
        End If

        '2004.10.25 - 급여도 처리되도록  
        giListLoad(deR.dbGFile, sprListOfBase)

        ' The combo must be filled before addListLoad runs. addListLoad takes the chasu letter
        ' from the first character of cmbAddChasu's text, and an empty text makes it return
        ' without loading the add list.
        addChasuSeek()
        ' ##증추가
        addListLoad()

        ' Event 변수 SET
        sprEvent = New Event_SpreadCodeSearch

        ' formLoaded is set only after both lists and the combo have been filled.
        formLoaded = True
        firstSetting = True
    End Function
    '폼 클로즈 설정
    Private Sub frmSimsaAdd_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub frmSimsaAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Places the form at the top-left corner of the desktop each time it loads.
        Me.DesktopLocation = New System.Drawing.Point(0, 0)

    End Sub
    '나가기 버튼
    Private Sub cmdMissCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMissCheck.Click

        ' Closing raises FormClosed, whose handler calls MyBase.Dispose.
        Me.Close()

    End Sub

    ' 가회계정보 SEEK
    ' 입력변수 - Yh : 유형
    '            Chasu : 가회계차수
    ' 출력변수 - True : 사용, False : 미사용    
    Private Function addChasuExist(ByVal Yh As String, ByVal Chasu As String) As Boolean

        Dim dt As DataTable = Nothing
        Dim strSQL As String = ""

        strSQL = ""

        ' The letter counts as used when chasulist has at least one row for this yuhyung and
        ' letter, matching the current ym, saup, weibgu, sde and gubun. Rows whose cl_dc is '1'
        ' are ignored.
        strSQL = " SELECT DISTINCT cl_chasu FROM chasulist "
        ' 유형
        strSQL = strSQL & " WHERE cl_yh = '" & Yh & "' "
        ' 년월
        strSQL = strSQL & " AND cl_ym = '" & deR.dbYm & "' "
        ' 사업장
        strSQL = strSQL & " AND cl_saup = '" & deR.dbSaup & "' "
        ' 의료급여기관구분
        strSQL = strSQL & " AND cl_weibgu = '" & deR.dbWeibgu & "' "
        ' 구분(적용기관)
        strSQL = strSQL & " AND cl_sde = '" & deR.dbSde & "' "
        ' 구분(입내외원)
        strSQL = strSQL & " AND cl_gubun = '" & deR.dbGubun & "' "
        ' 차수
        strSQL = strSQL & " AND cl_chasu = '" & Chasu & "' "
        ' 삭제구분
        strSQL = strSQL & " AND cl_dc <> '1' "

        ' This query runs against WSREC.DBDir, not against deR.dbGDbName, which the gi and gn
        ' queries use.
        dt = My_SELECT(myCon, strSQL, WSREC.DBDir)

        ' An empty result means the letter is unused, so the function returns False.
        If dt.Rows.Count < 1 Then
            addChasuExist = False
            dt = Nothing
            Exit Function
        End If

        addChasuExist = True

        dt = Nothing

    End Function

    ' 가회계차수 Combo
    Private Sub addChasuSeek()


        ' Fills cmbAddChasu with the letters A to Z, each tagged as used or unused by a chasulist
        ' query. Opening the form therefore runs 26 queries.
        Dim strNow As String
        Dim strChasu As String = ""
        Dim intAsc As Integer = 0
        Dim dictCombobox As New Dictionary(Of String, String)
        Dim chasuAdd As Boolean = False
        Dim chasuUse As String

        '외래(급여제외)가 가회계작업시 입내외원 모두 조회되게 할 경우 실시간 적용으로만 맞출 수 있다.
        '또한, 연말 정산 이후 가회계 작업시 처리가 복잡해지므로, 전산에서 입원/내원 구분 적용

        Dim strYuhyung As String = If(deR.dbYh = "H", "1", "0")

        ' The old binding is cleared before the dictionary is rebuilt and bound again.
        cmbAddChasu.DataSource = Nothing


        ' Character codes 65 to 90 are the letters A to Z. For example, if addChasuExist finds
        ' rows for "C", the entry becomes key "C" with display text "C (사용)".
        For intAsc = 65 To 90
            strChasu = Chr(intAsc)
            chasuUse = "(미사용)"
            If addChasuExist(strYuhyung, strChasu) Then chasuUse = "(사용)"
            dictCombobox.Add(strChasu, strChasu & " " & chasuUse)
        Next

        '2004.06.10 - 이후 추가 또는 삭제 후 추가사항 없도록 하기위해(입력으로 들어 올 때 "W"임.)
        '변경 2004.12.22 - 이번엔 반드시 처음 입력할 때 주차순으로 들어오게 되어 있음.
        '                 그래서 "W" 자료인경우 초기화 시키고....시작
        With cmbAddChasu
            ' A BindingSource over the dictionary exposes KeyValuePair items. That is why
            ' DisplayMember is "Value", the labelled text, and ValueMember is "Key", the bare
            ' letter.
            .DataSource = New System.Windows.Forms.BindingSource(dictCombobox, Nothing)
            .DisplayMember = "Value"
            .ValueMember = "Key"

            If chasuAdd Then
                .Text = "A"
            End If
        End With

        'UPGRADE_WARNING: couldn't resolve default property of object cmbAddChasu.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'

    End Sub

    ' 급여정보 
    ' 2024.08.02 - 마약관리 대상과 가사간호대상은 입원에서 외래로 전환되어 가회계대상자에 포함시키지 않기위한 옵션 추가
    Private Function giListLoad(ByVal dbGFile As String, ByVal sprObj As FpSpread _
                                , Optional ByVal drugManagementAdd As Boolean = False, Optional ByVal hemoMediAdd As Boolean = False) As Boolean

        ' Fills sheet 0 of sprObj with one row per matching gi record in the table named by
        ' dbGFile. The same method serves the base list (dbGFile) and the add list (dbAFile). It
        ' returns False with an empty sheet when nothing matches.
        Dim dt As DataTable = Nothing
        Dim strSQL As String = ""
        Dim count As Integer = 0  'cnt
        Dim birthDay As String = ""
        Dim ogiR As giRecord

        ' Table names are built by prefixing the file suffix: suffix F gives tables giF and gnF.
        Dim giFile As String = "gi" & dbGFile
        Dim gnFile As String = "gn" & dbGFile

        ogiR = New giRecord

        count = 0

        ' Old rows are removed first, so an empty result leaves an empty sheet rather than a stale
        ' list.
        With sprObj.Sheets(0)
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
            .RowCount = 0
        End With

        '' Sort순서 변경 (명일련이 (+)로 되어있는 사람이 있어서 빠르게 변경)

        ' 혈우병 명일련번호가 명세서 정렬기준이 아닌 차트번호 순서임.
        If hemoMediAdd Then
            ' Hemo mode joins gi to gn on the full record key. It keeps only records with
            ' gi_yulaek '0' that have a gn line with one of the six fixed yscodes and gn_ehcode
            ' 'L'. DISTINCT keeps a record to one row even when several gn lines match.
            strSQL = " SELECT DISTINCT " & giFile & ".*, " & Decryptsql("gi_jumin", "gijumin") & " FROM " & giFile & ", " & gnFile & " 
                    WHERE gi_saup = gn_saup 
                    AND gi_weibgu = gn_weibgu 
                    AND gi_chart = gn_chart
                    AND gi_yuhyung = gn_yuhyung
                    AND gi_ackgubun = gn_ackgubun
                    AND gi_dup = gn_gidup
                    AND gi_week = '" & deR.dbWeek & "'
                    AND gi_saup = '" & deR.dbSaup & "'
                    AND gi_weibgu = '" & deR.dbWeibgu & "'
                    AND gi_yuhyung = '" & deR.dbYuhyung & "'
                    AND gi_yulaek = '0' 
                    AND gn_yscode IN ( '00004066', '00004099', '00004303', '00004304', '00004305', '00004306' )
                    AND gn_ehcode = 'L' 
                    ORDER BY gi_ilyun ASC, gi_chart ASC, gi_dup ASC "
            ' 마약관리신기능대상 또는 가사간호가 입원에서 외래로 변경됨에 따라 가회계 대상에서 제외
        ElseIf drugManagementAdd Then
            ' Drug mode also joins the ys table in WSREC.DBDir and keeps records that have a gn
            ' code whose ys_etc2 is '1' or '2'. The loop below then drops any of these that also
            ' have code AL010.
            strSQL = " SELECT DISTINCT " & giFile & ".*, " & Decryptsql("gi_jumin", "gijumin") & " FROM " & giFile & ", " & gnFile & ", " & WSREC.DBDir & ".ys "
            strSQL = strSQL & " WHERE gi_saup = gn_saup "
            strSQL = strSQL & " AND gi_weibgu = gn_weibgu "
            strSQL = strSQL & " AND gi_chart = gn_chart "
            strSQL = strSQL & " AND gi_yuhyung = gn_yuhyung "
            strSQL = strSQL & " AND gi_ackgubun = gn_ackgubun "
            strSQL = strSQL & " AND gi_dup = gn_gidup "
            strSQL = strSQL & " AND gn_yscode = ys_code "
            strSQL = strSQL & " AND ys_etc2 IN ( '1', '2' ) "
            strSQL = strSQL & " AND gi_week = '" & deR.dbWeek & "' "
            strSQL = strSQL & " AND gi_saup = '" & deR.dbSaup & "' "
            strSQL = strSQL & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
            strSQL = strSQL & " AND gi_yuhyung = '" & deR.dbYuhyung & "' "
            strSQL = strSQL & " ORDER BY gi_ilyun ASC, gi_chart ASC, gi_dup ASC "
        Else
            ' Default mode lists every gi record for the current week, saup, weibgu and yuhyung.
            ' All three queries sort by ilyun, chart and dup.
            strSQL = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM " & giFile & " "
            strSQL = strSQL & " WHERE gi_week = '" & deR.dbWeek & "' "
            strSQL = strSQL & " AND gi_saup = '" & deR.dbSaup & "' "
            strSQL = strSQL & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
            strSQL = strSQL & " AND gi_yuhyung = '" & deR.dbYuhyung & "' "
            strSQL = strSQL & " ORDER BY gi_ilyun ASC, gi_chart ASC, gi_dup ASC "
        End If

        ' The gi query runs against deR.dbGDbName.
        dt = My_SELECT(myCon, strSQL, deR.dbGDbName)

        If dt.Rows.Count < 1 Then
            giListLoad = False
            dt = Nothing
            Exit Function
        End If

        ' count starts at -1, so the first kept record lands in row 0. It advances only for
        ' records that are not skipped.
        count = -1
        With sprObj.Sheets(0)


            ' The sheet is sized for every returned row before any are skipped. The row count is
            ' reduced again after the loop.
            .RowCount = dt.Rows.Count
            ' ##증
            For Each mRow As DataRow In dt.Rows
                ' In drug mode, gnCodeExist runs one extra query per record, and a match skips the
                ' record before count advances.
                ogiR = giReadFromRs(mRow)

                ' 2024.08.02 - 입원마약관리 및 가사간호 대상 제외
                If drugManagementAdd AndAlso gnCodeExist(dbGFile, ogiR, "AL010") Then Continue For

                birthDay = birthDaySeek(ogiR.Jumin)

                count = count + 1

                ' Cells are addressed by column label, so every sheet passed in must define all of
                ' these labels.
                .Cells(count, .Columns("차트번호").Index).Value = ogiR.Chart
                .Cells(count, .Columns("유형").Index).Value = ogiR.Yuhyung
                .Cells(count, .Columns("수진자명").Index).Value = ogiR.Suname
                .Cells(count, .Columns("구분").Index).Value = ogiR.ackGubun
                ' Ilyun is written only when its value is positive, padded to five digits, so 42
                ' shows as "00042". A zero leaves the cell blank.
                If myVal(ogiR.Ilyun) > 0 Then .Cells(count, .Columns("명일련").Index).Value = Format(myVal(ogiR.Ilyun), "00000")
                '입원 2024.01.08
                .Cells(count, .Columns("율액").Index).Value = If((Trim(ogiR.yulAek) = "9"), "정율", "정액")
                ' An eight-digit birth date is shown with dashes: 19800115 becomes "1980-01-15".
                .Cells(count, .Columns("생년월일").Index).Value = Format(myVal(birthDay), "0000-00-00")
                .Cells(count, .Columns("피보성명").Index).Value = ogiR.Piboname
                .Cells(count, .Columns("사업장기호").Index).Value = ogiR.Saupkiho
                .Cells(count, .Columns("증번호").Index).Value = ogiR.Jungno

                ' These columns store the record's key fields next to the display columns.
                .Cells(count, .Columns("Week").Index).Value = ogiR.Week
                .Cells(count, .Columns("Saup").Index).Value = ogiR.Saup
                .Cells(count, .Columns("Weibgu").Index).Value = ogiR.Weibgu
                '입원 2024.11.08
                .Cells(count, .Columns("Inymd").Index).Value = ogiR.Inymd

                .Cells(count, .Columns("ackGubun").Index).Value = ogiR.ackGubun
                .Cells(count, .Columns("Dup").Index).Value = ogiR.Dup
                '입원 2024.01.08
                .Cells(count, .Columns("입원일자").Index).Value = ogiR.Ibymd

                .Cells(count, .Columns("시작일자").Index).Value = ogiR.Chymd
                .Cells(count, .Columns("종료일자").Index).Value = ogiR.Teymd
                '입원 2024.01.09 존재하지않는 gicolumn map
                .Cells(count, .Columns("협진").Index).Value = ogiR.Etc1
                .Cells(count, .Columns("특정기호").Index).Value = ogiR.Etc15
            Next

            ' Trims the rows reserved for skipped records. Example: 10 rows with 3 skipped end
            ' with count 6, so RowCount becomes 7.
            .RowCount = count + 1

        End With

        giListLoad = True

    End Function

    ''' <summary>
    ''' Returns True when the gn table for dbGFile has a line for this record's full key, including
    ''' inymd and dup, with gn_ycode equal to yCode.
    ''' </summary>
    Private Function gnCodeExist(ByVal dbGFile As String, ByVal ogiR As giRecord, ByVal yCode As String) As Boolean
        Dim dt As DataTable
        Dim strSQL As String
        strSQL = " SELECT * FROM gn" & dbGFile & " "
        strSQL = strSQL & " WHERE gn_week = '" & Trim(ogiR.Week) & "' "
        strSQL = strSQL & " AND gn_saup = '" & ogiR.Saup & "' "
        strSQL = strSQL & " AND gn_weibgu = '" & ogiR.Weibgu & "' "
        strSQL = strSQL & " AND gn_chart = '" & ogiR.Chart & "' "
        strSQL = strSQL & " AND gn_yuhyung = '" & ogiR.Yuhyung & "' "
        strSQL = strSQL & " AND gn_inymd = '" & ogiR.Inymd & "' "
        strSQL = strSQL & " AND gn_ackgubun = '" & ogiR.ackGubun & "' "
        strSQL = strSQL & " AND gn_gidup = " & ogiR.Dup & " "
        strSQL = strSQL & " AND gn_ycode = '" & yCode & "' "


        dt = My_SELECT(myCon, strSQL, deR.dbGDbName)
        If dt.Rows.Count < 1 Then
            gnCodeExist = False
        Else
            gnCodeExist = True
        End If

        dt.Dispose()
    End Function

    ' 새로고침 버튼
    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click

        ' Refresh reloads only the add list. The base list keeps its current rows and ticks.
        addListLoad()

    End Sub

    ' 가회계차수 확인
    Private Function addChasuNameSeek() As Boolean

        ' Takes the first character of the combo text, so "B (사용)" gives "B". It stores that
        ' letter as dbAChasu and builds dbAFile as sde, gubun, letter and ym joined together.
        ' Example: sde S, gubun G and ym M with letter B give "SGBM".
        Dim chasu As String

        chasu = Microsoft.VisualBasic.Left(cmbAddChasu.Text, 1)
        '2004.06.14 - 콤보를 Readonly로 변경했슴. 아무것도 하지않았으나 에러가...
        If Trim(chasu) = "" Then

            addChasuNameSeek = False

        Else
            With deR
                .dbAChasu = chasu
                .dbAFile = .dbSde & .dbGubun & .dbAChasu & .dbYm
            End With

            addChasuNameSeek = True

        End If

    End Function

    ' 가회계 자동화의 경우 차수 변경시 자동으로 Refresh됨(Next)
    Private Sub addListLoad()

        ' Without a letter, the add list is not touched and keeps its previous rows.
        If addChasuNameSeek() = False Then Exit Sub

        ' 체크함.
        gTableCheck(deR, deR.dbAFile)

        ' Clears the add sheet before loading. giListLoad clears it again.
        With sprListOfAdd.Sheets(0)
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
            .RowCount = 0
        End With

        ' load
        giListLoad(deR.dbAFile, sprListOfAdd)

        ' gtDataLoad runs only after the add list has been filled for the new dbAFile.
        gtDataLoad()

    End Sub

    ' gi 콤보
    Private Sub cmbAddChasu_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAddChasu.DropDown
    End Sub

    ' 기본 명세서 SEEK
    Private Sub txtSeekOfBase_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSeekOfBase.KeyDown
        ' On Enter, a numeric entry shorter than nine characters is padded to eight digits and
        ' searched in column 1, so "123" becomes "00000123". Any other text is searched in column
        ' 3.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim searched As String = ""
        Dim seekColumn As Integer = 0

        Select Case KeyCode
            Case System.Windows.Forms.Keys.Enter
                searched = Trim(txtSeekOfBase.Text)

                If IsNumeric(searched) And Len(searched) < 9 Then
                    searched = Format(myVal(searched), "00000000")
                    seekColumn = 1
                Else
                    seekColumn = 3
                End If

                SpreadSeek(sprListOfBase, seekColumn, searched, False, False)

        End Select

    End Sub

    ' 가회계명세서 SEEK
    Private Sub txtSeekOfAdd_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSeekOfAdd.KeyDown
        ' Same rule as the base search, but on the add list the columns are 0 for numbers and 2
        ' for text.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim searched As String = ""
        Dim seekColumn As Integer = 0
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Enter
                searched = Trim(txtSeekOfAdd.Text)
                If IsNumeric(searched) And Len(searched) < 9 Then
                    searched = Format(myVal(searched), "00000000")
                    seekColumn = 0
                Else
                    seekColumn = 2
                End If


                SpreadSeek(sprListOfAdd, seekColumn, searched, False, False)

        End Select
    End Sub

    ' 가회계차수 변경시
    Private Sub cmbAddChasu_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAddChasu.DropDownClosed

        ' Closing the dropdown always reloads the add list, even when the same letter is chosen
        ' again.
        addListLoad()

    End Sub

    ' 기본명세서
    Private Sub sprListOfBase_CellDoubleClick(ByVal eventSender As Object, ByVal eventArgs As FarPoint.Win.Spread.CellClickEventArgs) Handles sprListOfBase.CellDoubleClick

        ' 가회계명세서 변수 확인
        addChasuNameSeek()

        ' Cancelling stops the spread's default double-click handling on the cell.
        eventArgs.Cancel = True

        ' addChasuNameSeek runs first so dbAFile matches the combo before the base record is
        ' opened from dbGFile with the add flag False.
        listDoubleClicked(sprListOfBase, 0, eventArgs.Row, deR.dbGFile, False)

    End Sub

    ' 가회계명세서
    Private Sub sprListOfAdd_CellDoubleClick(ByVal eventSender As Object, ByVal eventArgs As FarPoint.Win.Spread.CellClickEventArgs) Handles sprListOfAdd.CellDoubleClick

        eventArgs.Cancel = True

        ' The add list was loaded from dbAFile, so it is reopened from that file with the add flag
        ' True.
        listDoubleClicked(sprListOfAdd, 0, eventArgs.Row, deR.dbAFile, True)

    End Sub

    ' Spread Focus
    Private Sub spreadFocus()

        ' Activates the first empty row after the last data row, in column 1, so the next code
        ' entry is appended.
        With sprCode.Sheets(0)
            'UPGRADE_WARNING: SheetView 속성 .ActiveCell 가(이) 사용자 크기 조정을 가지고 있지 않습니다. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
            ' 빈줄인지 확인(Count)
            .SetActiveCell(.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1, 1)
        End With

        sprCode.Focus()

    End Sub

    ' 기타화면 - query결과 조회
    Private Function giDataLoad(ByVal gFile As String _
                                , ByVal Chart As String _
                                , ByVal Yuhyung As String _
                                , ByVal ackGubun As String _
                                , ByVal Inymd As String _
                                , ByVal giDup As Integer _
                                , Optional ByVal addList As Boolean = False, Optional ByVal Ibymd As String = "" _
                                , Optional ByVal Chymd As String = "", Optional ByVal Teymd As String = "" _
                                , Optional ByVal Jabo As String = "", Optional ByVal vCode As String = "") As Boolean

        ' Reads one gi record by chart, yuhyung, ackgubun and inymd for the current week, saup and
        ' weibgu. For weibgu "1", the record must also match the given dates, Jabo and vCode. It
        ' returns False when nothing matches.
        Dim dt As DataTable = Nothing
        Dim strSQL As String = ""

        strSQL = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & gFile & " "
        strSQL = strSQL & " WHERE gi_week = '" & deR.dbWeek & "' "
        strSQL = strSQL & " AND gi_saup = '" & deR.dbSaup & "' "
        strSQL = strSQL & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
        strSQL = strSQL & " AND gi_chart = '" & Chart & "' "
        strSQL = strSQL & " AND gi_yuhyung = '" & Yuhyung & "' "
        strSQL = strSQL & " AND gi_ackgubun = '" & ackGubun & "' "
        strSQL = strSQL & " AND gi_inymd = '" & Inymd & "' "

        ' 가회계 입력시에는 합계 추가 입력이므로 Dup는 무시
        If Not addList Then
            strSQL = strSQL & " AND gi_dup = " & giDup & " "
        End If

        ' 의료급여
        If Trim(deR.dbWeibgu) = "1" Then
            strSQL = strSQL & " AND gi_ibymd = '" & Ibymd & "' "
            strSQL = strSQL & " AND gi_chymd = '" & Chymd & "' "
            strSQL = strSQL & " AND gi_teymd = '" & Teymd & "' "
            strSQL = strSQL & " AND gi_etc1 = '" & Jabo & "' "
            strSQL = strSQL & " AND gi_etc15 = '" & vCode & "' "
        End If

        dt = My_SELECT(myCon, strSQL, deR.dbGDbName)

        If dt.Rows.Count < 1 Then
            dt = Nothing
            giDataLoad = False
            Exit Function
        End If

        ' If several rows match, for example when dup is ignored in add mode, only the first is
        ' used. It becomes scR.giR with its birthday filled in.
        scR.giR = giReadFromRs(dt.Rows(0))
        scR.giR.birthDay = birthDaySeek(scR.giR.Jumin)

        dt = Nothing

        ' The screen is filled only after scR.giR has been set, so other handlers read the same
        ' record.
        giChartDisplay(scR.giR, addList)

        giDataLoad = True

    End Function

    ' 기타화면 - 자료데이터 조회
    Private Sub giChartDisplay(ByVal ogiR As giRecord, Optional ByVal addList As Boolean = False)

        ' For yuhyung "07" with a nonblank jaboKiho, the name lookup uses jaboKiho instead of
        ' Saupkiho.
        Dim strSaupkiho As String = ""

        strSaupkiho = ogiR.Saupkiho

        ' gn_scode41:의해과의 경우 단일입력창에서 기관변경한 경우 
        ' 관리내역코드 설정한 다음의 사업장기호01 우선함(가입한사람+거주지증명서 Ding^^)
        If Trim(ogiR.Yuhyung) = "07" And Trim(ogiR.jaboKiho) <> "" Then
            strSaupkiho = ogiR.jaboKiho
        End If

        txtChart.Text = ogiR.Chart
        txtSuname.Text = ogiR.Suname
        txtBirthday.Text = Format(myVal(ogiR.birthDay), "0000-00-00")
        txtPiboname.Text = ogiR.Piboname
        txtJungno.Text = ogiR.Jungno
        ' The text box always shows Saupkiho, while the name below may come from jaboKiho.
        txtSaupkiho.Text = ogiR.Saupkiho

        ' A blank code skips the lookup, and txtSaupkihoMyung keeps whatever it held before.
        If Trim(strSaupkiho) <> "" Then
            txtSaupkihoMyung.Text = SaupkihoNameSeek(myCon, strSaupkiho, "")
        End If

        txtJongbl.Text = ogiR.Jongbl
        txtGongsang.Text = ogiR.Gongsangchk

        ' 증설정에서 명일련번호 디폴트 셋팅 ddd
        If addList Then
            ' In add mode the form shows beforeIlyun and Etc3 in place of Ilyun and Jupsuno.
            txtIlyun.Text = Format(myVal(ogiR.beforeIlyun), "00000")
            txtJupsuno.Text = ogiR.Etc3
        Else
            txtIlyun.Text = Format(myVal(ogiR.Ilyun), "00000")
            txtJupsuno.Text = ogiR.Jupsuno
        End If

        ' The "#,###" format shows zero as an empty string.
        txtIlsu.Text = Format(ogiR.Ilsu, "#,###")

        ' 의료급여
        If Trim(ogiR.Weibgu) = "1" Then
            ' For weibgu "1", the date range and the date combo come from Chymd and Teymd.
            txtSymd.Text = Format(myVal(ogiR.Chymd), "0000-00-00")
            txtEymd.Text = Format(myVal(ogiR.Teymd), "0000-00-00")
            ymdComboxSet(ogiR.Chymd, ogiR.Teymd)
        Else
            ' 2004.11.16 - 건강보험만 주차에 사용하므로...
            Select Case Trim(deR.dbWeek)
                ' This is a string range, so any trimmed week from "0" to "6" takes this branch.
                ' "7" falls to Case Else, while a two-character value such as "10" still sorts
                ' inside the range.
                Case "0" To "6"
                    txtSymd.Text = Format(myVal(ogiR.Inymd), "0000-00-00")
                    txtEymd.Text = Format(myVal(ogiR.Inymd), "0000-00-00")
                    ymdComboxSet(ogiR.Inymd, ogiR.Inymd)
                Case Else
                    Dim strSymd As String = ""
                    Dim strEymd As String = ""

                    ' Otherwise the first and last dates come from the visit days marked in
                    ' Naewonil for dbYm.
                    ymdComboxSetFromNaewon(ogiR.Naewonil, deR.dbYm, strSymd, strEymd)
                    txtSymd.Text = Format(myVal(strSymd), "0000-00-00")
                    txtEymd.Text = Format(myVal(strEymd), "0000-00-00")
            End Select
        End If

    End Sub

    ' #### 입원과 달리 시작과 끝년월 날짜 다를 수 있음.
    Private Sub ymdComboxSet(ByVal Symd As String, ByVal Eymd As String)

        ' Adds one entry per day from Symd through Eymd, inclusive. The string comparison works
        ' because yyyyMMdd strings sort in date order, so a three-day range gives three items.
        ' Symd must not be later than Eymd: with an empty list, setting index 0 fails.
        Dim strLoop As String

        With cmbYmd
            .Items.Clear()
            strLoop = Symd
            Do While Trim(strLoop) <= Trim(Eymd)
                ' 급여지급일자 콤보박스
                .Items.Add(Format(myVal(strLoop), "0000-00-00"))
                ' 설정된 날짜에서 1을 더함
                strLoop = Format(DateAdd("d", 1, Format(myVal(strLoop), "0000-00-00")), "yyyyMMdd")
            Loop

            .SelectedIndex = 0
        End With

    End Sub

    ' 워드/엑셀/단일입력에서 사용 - 급여
    Private Sub ymdComboxSetFromNaewon(ByVal Naewonil As String, ByVal Ym As String, ByRef Symd As String, ByRef Eymd As String)

        ' Each position n of Naewonil stands for day n of Ym. Any character other than "0" or
        ' blank marks a visit. Example: a string starting "0110" gives days 02 and 03, so Symd
        ' becomes Ym & "02" and Eymd becomes Ym & "03". Symd is set only if the caller passes it
        ' blank.
        Dim intLoop As Integer = 0
        Dim strSubString As String
        Dim strRYmd As String = ""

        With cmbYmd
            .Items.Clear()

            For intLoop = 1 To 31
                strSubString = Trim(Mid(Naewonil, intLoop, 1))
                If Not strSubString = "0" AndAlso Not strSubString = "" Then
                    strRYmd = Ym & Format(intLoop, "00")
                    If Trim(Symd) = "" Then Symd = strRYmd
                    Eymd = strRYmd

                    ' 급여지급일자 콤보박스
                    .Items.Add(Format(myVal(strRYmd), "0000-00-00"))
                End If
            Next
            ' A month with no marked days leaves the combo empty with no selection.
            If .Items.Count > 0 Then .SelectedIndex = 0
        End With

    End Sub

    ' 기타화면 - 금액
    Private Sub giKumakDisplay(ByVal ogiR As giRecord, Optional ByVal addList As Boolean = False)

        ' Shows the record's amounts in fixed rows of two columns. Rows 0 to 7 of 금액1 are written,
        ' while row 5 of 금액2 is never written and keeps its previous value. Zero amounts show as
        ' blank.
        With sprKumak.Sheets(0)

            .Cells(0, .Columns("금액1").Index).Value = Format(ogiR.Chong, "#,###")
            .Cells(1, .Columns("금액1").Index).Value = Format(ogiR.Jangkikum, "#,###")
            .Cells(2, .Columns("금액1").Index).Value = Format(ogiR.Chung, "#,###")
            .Cells(3, .Columns("금액1").Index).Value = Format(ogiR.chongKumak, "#,###")
            .Cells(4, .Columns("금액1").Index).Value = Format(ogiR.bhbonKumak, "#,###")
            .Cells(5, .Columns("금액1").Index).Value = Format(ogiR.hChongKumak, "#,###")
            .Cells(6, .Columns("금액1").Index).Value = Format(ogiR.pChongKumak, "#,###")
            .Cells(7, .Columns("금액1").Index).Value = Format(ogiR.pChungKumak, "#,###")

            .Cells(0, .Columns("금액2").Index).Value = Format(ogiR.Bon, "#,###")
            .Cells(1, .Columns("금액2").Index).Value = Format(ogiR.Jiwon, "#,###")
            .Cells(2, .Columns("금액2").Index).Value = Format(ogiR.Daebulkum, "#,###")
            .Cells(3, .Columns("금액2").Index).Value = Format(ogiR.achongKumak, "#,###")
            .Cells(4, .Columns("금액2").Index).Value = Format(ogiR.bChung, "#,###")

            .Cells(6, .Columns("금액2").Index).Value = Format(ogiR.pBonKumak, "#,###")

            .Cells(7, .Columns("금액2").Index).Value = Format(ogiR.pbChungKumak, "#,###")
        End With

    End Sub

    ' gy 콤보박스 - 약국
    Private Sub gyobuComboSet(ByVal gFile As String, ByVal ogiR As giRecord)

        ' Lists the distinct ge_gyobu values for this record's full key in ascending order and
        ' selects the first. With no rows, the combo is left cleared and nothing is selected.
        Dim dt As DataTable = Nothing
        Dim strSQL As String = ""
        'UPGRADE_WARNING: Arrays in structure ogiR may need to be initialized before they can be used. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="814DF224-76BD-4BB4-BFFE-7B2BBA97C905"'

        cmbGyobu.Items.Clear()

        strSQL = " SELECT DISTINCT ge_gyobu FROM ge" & gFile & " "
        strSQL = strSQL & " WHERE ge_week = '" & ogiR.Week & "' "
        strSQL = strSQL & " AND ge_saup = '" & ogiR.Saup & "' "
        strSQL = strSQL & " AND ge_weibgu = '" & ogiR.Weibgu & "' "
        strSQL = strSQL & " AND ge_chart = '" & ogiR.Chart & "' "
        strSQL = strSQL & " AND ge_yuhyung = '" & ogiR.Yuhyung & "' "
        strSQL = strSQL & " AND ge_ackgubun = '" & ogiR.ackGubun & "' "
        strSQL = strSQL & " AND ge_inymd = '" & ogiR.Inymd & "' "
        strSQL = strSQL & " AND ge_gidup = " & ogiR.Dup & " "
        strSQL = strSQL & " ORDER BY ge_gyobu ASC "


        dt = My_SELECT(myCon, strSQL, deR.dbGDbName)

        If dt.Rows.Count < 1 Then
            dt = Nothing
            Exit Sub
        End If

        With cmbGyobu
            For Each mRow As DataRow In dt.Rows
                .Items.Add(mRow("ge_gyobu"))
            Next

            .SelectedIndex = 0
        End With

        dt = Nothing

    End Sub

End Class
