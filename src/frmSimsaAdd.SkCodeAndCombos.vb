' Adds diagnosis codes to the diagnosis grid (sprSk) and builds the drop-down lists for that
' grid's columns. It also handles a few related form actions. skCodeInsert checks a code against
' the sk or hsk table as of the selected visit date, then turns the matching row into a gsRecord
' and places it through gsSpreadInsert. The combo setters each install an editable
' ComboBoxCellType on one cell. skSpecialComboSet first tries VcodeInSkComboSet and falls back to
' the br table only when that finds nothing. cmdCheckAll_Click walks every row of sprListOfBase
' and, for each one, runs hemoMediInsert or drugMangaemnetInsert followed by addSimsaStart. Most
' methods share the form-level state myCon, WSREC, deR and scR.giR.
Imports cspModCommon.modCommon

Partial Public Class frmSimsaAdd
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' 상병코드의 코드체크를 실행함.
    ''' </summary>
    ''' <param name="Row">스프레드의 행번호</param>
    ''' <param name="skCode">상병코드</param>
    Private Function skCodeInsert(ByVal Row As Integer, ByVal skCode As String, ByVal Yuhyung As String, Optional ByVal tHanbang As Boolean = False) As Boolean
        Dim ogsR As New cspCalculateStructure.clsCalculateStructure.gsRecord
        Dim Ymd As String
        Dim sql As String
        Dim dt As DataTable
        Dim Kwamok As String = ""
        Dim Result As String = ""
        Dim ExDate As String = ""
        Dim taFile As String

        ' A blank or whitespace-only code stops here with a message and returns False before any
        ' lookup is made.
        If Trim(skCode) = "" Then
            MsgBox("상병코드를 입력하세요.!!!", MsgBoxStyle.Information, "예시컴퍼니")
            skCodeInsert = False
            Exit Function
        End If

        ' Removing the dashes from the visit date gives an eight-digit string. It is compared as
        ' text against sk_ymd and sk_etc1, which orders correctly only because both sides have the
        ' same length.
        Ymd = Replace(cmbYmd.Text, "-", "")
        If Trim(Ymd) = "" Then
            MsgBox("해당 내원일이 선택되지 않았습니다.!!!", MsgBoxStyle.Information, "예시컴퍼니")
            skCodeInsert = False
            Exit Function
        End If

        ' The empty third argument makes skCodeExist look for the code among the rows already in
        ' the grid. The same check is repeated after the full-code search, because that search can
        ' change skCode.
        If skCodeExist(Row, skCode, "") Then
            MsgBox("이미 등록된 코드입니다.!!!", MsgBoxStyle.Information, "예시컴퍼니")
            skCodeInsert = False
            Exit Function
        End If

        ' The previous row supplies defaults: the first two characters of its 과목 cell and the
        ' first character of its 결과 cell. Row 0 has no previous row, so both defaults stay empty.
        If Row > 0 Then
            With sprSk.Sheets(0)
                Kwamok = Microsoft.VisualBasic.Left(.Cells(Row - 1, .Columns("과목").Index).Text, 2)
                Result = Microsoft.VisualBasic.Left(.Cells(Row - 1, .Columns("결과").Index).Text, 1)
            End With
        End If

        ' tHanbang switches the lookup to the hsk table. Every later query uses taFile, so both
        ' tables must have the same sk_ columns.
        taFile = If(tHanbang, "hsk", "sk")

        ' Dots are removed before matching, so a code typed as "A00.0" is looked up as "A000".
        ' Only versions whose sk_ymd is on or before the visit date qualify, and the newest comes
        ' first, so Rows(0) is the version in force on that date.
        sql = " SELECT * FROM " & taFile & " "
        sql = sql & " WHERE sk_code = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(skCode, ".", "")) & "' "
        sql = sql & " AND sk_ymd <= '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Ymd) & "' "
        sql = sql & " ORDER BY sk_ymd DESC "
        dt = My_SELECT(myCon, sql, WSREC.DBDir)

        ' When no version matches, the function returns False without showing any message.
        If dt.Rows.Count < 1 Then
            dt = Nothing
            skCodeInsert = False
            Exit Function
        End If

        ' sk_etc1 holds the date from which the code stops being used. If it is set and not later
        ' than the visit date, the code is rejected. Val plus Format turns the stored digits into
        ' the date text shown in the message.
        ExDate = Trim(dt.Rows(0).Item("sk_etc1") & "")

        If Trim(ExDate) <> "" And Trim(ExDate) <= Trim(Ymd) Then
            Msg("상병코드:" & skCode & "(" & Trim(dt.Rows(0).Item("sk_kormyung") & "") & ")는(은) " & Format(Val(ExDate), "0000년 00월 00일") & "부터 사용중지 되었습니다.!!", MessageBoxButtons.OK, 1, "")
            dt = Nothing
            skCodeInsert = False
            Exit Function
        End If

        ' When sk_imperfect is "1", the user is asked to choose a complete code. Answering No
        ' returns False. Answering Yes opens the search dialog.
        If Trim(dt.Rows(0).Item("sk_imperfect") & "") = "1" Then
            If MsgBox("상병코드:" & skCode & "(" & Trim(dt.Rows(0).Item("sk_kormyung") & "") & ")는(은) " & vbCrLf &
                   "불완전코드입니다. 완전코드를 조회하시겠습니까?", MsgBoxStyle.YesNo, "예시컴퍼니") = MsgBoxResult.No Then
                dt = Nothing
                skCodeInsert = False
                Exit Function
            Else
                dt = Nothing
                ' The search class is loaded by reflection. "H" or "Y" is passed to match the
                ' chosen table. skCode is checked afterwards, so if the search leaves it blank the
                ' function ends with False.
                Call DllReflection("cspSeek.dll", "clsSeek").SkSearch(WSREC, myCon, If(tHanbang, "H", "Y"), skCode, "", "완전코드", Ymd)
                If Trim(skCode) = "" Then
                    skCodeInsert = False
                    Exit Function
                End If
                If skCodeExist(Row, skCode, "") Then
                    MsgBox("이미 등록된 코드입니다.!!!", MsgBoxStyle.Information, "예시컴퍼니")
                    skCodeInsert = False
                    Exit Function
                End If
                skCode = Replace(skCode, ".", "")

                ' The re-query also drops stopped versions by requiring sk_etc1 to be empty or
                ' later than the visit date. That is why this branch does not repeat the stop-date
                ' check above.
                sql = " SELECT * FROM " & taFile & " "
                sql = sql & " WHERE sk_code= '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(skCode) & "' "
                sql = sql & " AND sk_ymd <= '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Ymd) & "' "
                sql = sql & " AND ( sk_etc1 = '' OR sk_etc1 > '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Ymd) & "' ) "
                sql = sql & " ORDER BY sk_code ASC, sk_ymd DESC "
                dt = My_SELECT(myCon, sql, WSREC.DBDir)

                If dt.Rows.Count < 1 Then
                    dt = Nothing
                    skCodeInsert = False
                    Exit Function
                End If
            End If
        End If

        ' The key fields of the new record are copied from the current header in scR.giR. giDup
        ' takes the header's Dup, while the record's own Dup starts at 0.
        ogsR.Initialize()

        ogsR.Week = scR.giR.Week
        ogsR.Section = scR.giR.Section
        ogsR.Saup = scR.giR.Saup
        ogsR.Weibgu = scR.giR.Weibgu
        ogsR.Chart = scR.giR.Chart

        ogsR.Yuhyung = scR.giR.Yuhyung
        ogsR.ackGubun = scR.giR.ackGubun
        ogsR.Inymd = scR.giR.Inymd
        ogsR.giDup = scR.giR.Dup
        ogsR.Dup = 0
        ogsR.yulAek = scR.giR.yulAek
        ogsR.Sutak = scR.giR.Sutak

        ' dt.Rows(0) is either the original match or, after the complete-code search, the
        ' replacement code's row. The name is stored in both Etc3 and skMyung.
        ogsR.skCode = Trim(dt.Rows(0).Item("sk_code") & "")
        ogsR.Etc3 = Trim(dt.Rows(0).Item("sk_kormyung") & "")
        ogsR.skMyung = ogsR.Etc3
        ogsR.Ymd = Ymd
        ogsR.Susul = ""
        ' The subject from the code table wins. The previous row's two-character subject is used
        ' only when the table leaves it blank. Result always comes from the previous row, and is
        ' empty for Row 0.
        ogsR.Kwamok = Trim(dt.Rows(0).Item("sk_kwamok") & "")
        If Trim(ogsR.Kwamok) = "" Then ogsR.Kwamok = Kwamok
        ogsR.Sanghae = ""
        ogsR.specialCode = ""
        ogsR.Result = Result
        ogsR.skGubun = ""
        ogsR.Etc1 = ""
        ogsR.Etc2 = ""
        ogsR.Chakgyungro = scR.itR.Doload
        ogsR.Ibgyungro = scR.itR.Ibload

        ' gsSpreadInsert receives the finished record, the target row and the header's Kigan. The
        ' function then reports success.
        gsSpreadInsert(ogsR, Row, scR.giR.Kigan)

        skCodeInsert = True
    End Function

    Private Sub mnuSkMeonheo_Click(sender As Object, e As EventArgs) Handles mnuSkMeonheo.Click
        Dim tKind As String = ""
        Dim tNum As String = ""
        Dim MedicalConKind As String = ""
        Dim MedicalConNum As String = ""
        Dim i As Integer
        Dim ymd As String
        Dim honbounYn As String = ""

        ' The start date, licence kind and licence number are read from the active row of the
        ' diagnosis grid.
        With sprSk.Sheets(0)
            i = .ActiveRowIndex
            ymd = Replace(Trim(.Cells(i, .Columns("개시일자").Index).Text), "-", "")
            tKind = Trim(.Cells(i, .Columns("면허종류").Index).Text)
            tNum = Trim(.Cells(i, .Columns("면허번호").Index).Text)
        End With

        honbounYn = ""

        ' LicenseExchange is loaded by reflection and receives a flag that is true when deR.dbYh
        ' is "H". Only when it returns True are the converted kind and number written back to the
        ' same row. Otherwise the row is left unchanged.
        If DllReflection("cspExchange.dll", "ClsExchange").LicenseExchange(myCon, ymd, tKind, tNum, MedicalConKind, MedicalConNum, cUsrR, UCase(deR.dbYh) = "H", honbounYn) Then
            With sprSk.Sheets(0)
                .Cells(i, .Columns("면허종류").Index).Value = Trim(MedicalConKind)
                .Cells(i, .Columns("면허번호").Index).Value = Trim(MedicalConNum)
            End With
        End If
    End Sub


    ''' <summary>
    ''' 상병코드출력콤보 (과목)의 값을 설정함.
    ''' </summary>
    ''' <param name="Row">상병코드스프레드의 행번호</param>
    Sub skKwamokComboSet(ByVal Row As Integer)
        Dim dt As DataTable
        Dim [cType] As New FarPoint.Win.Spread.CellType.ComboBoxCellType With {.Editable = True}
        Dim itemList As New List(Of String)
        Dim Kwamok As Integer
        Dim sql As String

        ' The leading blank item lets the user clear the cell.
        itemList.Add(" ")

        ' The codes are compared as text, strictly between "1600" and "1700". Each item shows
        ' characters 3 and 4 of the code followed by the name, so a kt_code of "1612" appears as
        ' "12   " plus its name.
        sql = " SELECT kt_code, kt_myung FROM kt "
        sql = sql & " WHERE kt_code > '1600' "
        sql = sql & " AND kt_code < '1700' "
        sql = sql & " ORDER BY kt_code ASC "
        dt = My_SELECT(myCon, sql, WSREC.DBDir)

        ' When the query returns no rows, the cell keeps whatever cell type it already had.
        If dt.Rows.Count > 0 Then
            With sprSk.Sheets(0)
                Kwamok = .Columns("과목").Index

                For Each dr As DataRow In dt.Rows
                    itemList.Add(Mid(Trim(dr.Item("kt_code") & ""), 3, 2) & "   " & Trim(dr.Item("kt_myung") & ""))
                Next

                [cType].Items = itemList.ToArray
                [cType].ListWidth = 250
                .Cells(Row, Kwamok).CellType = [cType]
            End With
        End If

        dt = Nothing
    End Sub

    '특수코드는 2022년까지 적용되는것으로 보임....
    '특수기호로 연결되는것들중 VCodeInSkComboSet 에 해당되면 
    '신규로 생성된 vcode를 이용하여 조회하도록 해준다..
    Private Sub skSpecialComboSet(ByVal Row As Integer, ByVal skCode As String)
        Dim sql As String
        Dim dt As DataTable
        Dim itemList As New List(Of String)
        Dim [cType] As New FarPoint.Win.Spread.CellType.ComboBoxCellType With {.Editable = True}
        Dim cnt As Integer

        ' For a non-blank code, the vcode list is tried first. If VcodeInSkComboSet installs a
        ' list, the br-based list below is skipped entirely.
        If Trim(skCode) <> "" Then
            If VcodeInSkComboSet(Row, skCode) = True Then
                Exit Sub
            End If
        End If

        itemList.Add(" ")

        ' colIndex finds a column index from the column tag each time it is called.
        Dim colIndex = Function(ColHeaderTag As String) sprSk.Sheets(0).Columns(ColHeaderTag).Index

        ' The br rows used are those whose code starts with "06", whose characters 3 and 4 are not
        ' "00", and whose br_etc3 is not "1". Each item drops the leading "06", so "060105" is
        ' shown as "0105   " plus its name.
        sql = " SELECT br_code, br_myung FROM br "
        sql = sql & " WHERE LEFT(br_code,2) = '06' "
        sql = sql & " AND MID(br_code, 3, 2) <> '00' "
        sql = sql & " AND br_etc3 <> '1' "
        sql = sql & " ORDER BY br_code ASC "
        dt = My_SELECT(myCon, sql, WSREC.DBDir)

        If dt.Rows.Count > 0 Then
            cnt = dt.Rows.Count
            With sprSk.Sheets(0)
                For Each dr As DataRow In dt.Rows
                    itemList.Add(Mid(Trim(dr.Item("br_code") & ""), 3) & "   " & Trim(dr.Item("br_myung") & ""))
                Next

                [cType].Items = itemList.ToArray
                [cType].ListWidth = 800
                .Cells(Row, colIndex("특정기호")).CellType = [cType]
            End With
        End If
        dt = Nothing
    End Sub

    '해당코드가 vcodeInsk 테이블을 참조하는것들은 새로만들어진 vCode로 특수코드를
    '조회할 수 있도록 하여야 한다.
    Private Function VcodeInSkComboSet(ByVal Row As Long, ByVal skCode As String) As Boolean
        Dim sql As String
        Dim dt As DataTable
        Dim itemList As New List(Of String)
        Dim [cType] As New FarPoint.Win.Spread.CellType.ComboBoxCellType With {.Editable = True}

        ' Unlike the other lists, this one starts with an empty string rather than a single space.
        itemList.Add("")

        Dim colIndex = Function(ColHeaderTag As String) sprSk.Sheets(0).Columns(ColHeaderTag).Index

        Dim src As String = Replace(skCode, ".", "")

        ' Prefix fallback: the dotless code is tried whole, then one character shorter each pass
        ' until a mapping is found. For "S7200" the lookups are S7200, S720 and S72. Below three
        ' characters the function returns False and leaves the cell untouched.
        While True

            If Len(src) < 3 Then Return False

            sql = " SELECT vis_vcode, vis_vmyung FROM vcodeinsk "
            sql = sql & " WHERE vis_skcode = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(src, ".", "")) & "' "
            sql = sql & " AND vis_gubun = '0' "
            sql = sql & " ORDER BY vis_vcode ASC "
            dt = My_SELECT(myCon, sql, WSREC.DBDir)

            If dt.Rows.Count <> 0 Then Exit While

            dt = Nothing

            src = Microsoft.VisualBasic.Left(src, Len(src) - 1)

        End While

        ' dt here holds the first non-empty result, which is the one for the longest matching
        ' prefix.
        With sprSk.Sheets(0)

            For Each dr As DataRow In dt.Rows
                itemList.Add(Trim(dr.Item("vis_vcode") & "") & "   " & Trim(dr.Item("vis_vmyung") & ""))
            Next

            [cType].Items = itemList.ToArray
            [cType].ListWidth = 800
            .Cells(Row, colIndex("특정기호")).CellType = [cType]
        End With

        dt = Nothing

        ' True tells skSpecialComboSet that the cell already has its list.
        Return True

    End Function

    ''' <summary>
    ''' 상병코드출력콤보 (해당상병)의 값을 설정함.
    ''' </summary>
    ''' <param name="Row">상병코드스프레드의 행번호</param>
    ''' <param name="Col">상병코드스프레드의 열번호</param>
    Sub skSanghaeComboSet(ByVal Row As Integer, ByVal Col As Integer)
        Dim [cType] As New FarPoint.Win.Spread.CellType.ComboBoxCellType With {.Editable = True}
        Dim itemList As New List(Of String)

        With sprSk.Sheets(0)
            ' The first character of each item is the code that gets picked up. The list is fixed,
            ' and the cell stays editable, so values not in the list can still be typed.
            itemList.AddRange(New String() {" ",
                                            "V V로 시작되는 상병",
                                            "W W로 시작되는 상병",
                                            "X X로 시작되는 상병",
                                            "Y Y로 시작되는 상병",
                                            "C 양한방협진",
                                            "D 자연분만중 기왕증진료",
                                            "E 정신과입원중 타상병진료",
                                            "F 암,중증,산정특례 타상병진료",
                                            "G 산모명세서와 분리청구하는 신생아 진료분",
                                            "H 의료급여 예약검사실시",
                                            "I 희귀난치성질환자 타상병진료",
                                            "J 장기요양기관에서 원외처방",
                                            "K 타법령(산재,자보)입원중 타상병진료",
                                            "L 결핵산정특례환자 가정간호(V231)",
                                            "M 투석정액, 틀니 타상병진료",
                                            "V V로 시작되는 상병",
                                            "N 잠복결핵검진 타상병진료",
                                            "P 개방병원진료",
                                            "R 사람유두종바이러스이외 타상병진료",
                                            "S 장기등 기증자 장기적출이외 타상병진료",
                                            "T 난임치료이외 타상병진료",
                                            "2 보훈 상이처외 일반진료"})
            [cType].Items = itemList.ToArray
            [cType].ListWidth = 300
            .Cells(Row, Col).CellType = [cType]
        End With
    End Sub

    ''' <summary>
    ''' 상병코드출력콤보 (결과)의 값을 설정함.
    ''' </summary>
    ''' <param name="Yuhyung">유형</param>
    ''' <param name="Row">상병코드스프레드의 행번호</param>
    Sub skKyulkwaComboSet(ByVal Yuhyung As String, ByVal Row As Integer)
        Dim [cType] As New FarPoint.Win.Spread.CellType.ComboBoxCellType With {.Editable = True}
        Dim itemList As New List(Of String)
        Dim col As Integer

        With sprSk.Sheets(0)
            col = .Columns("결과").Index

            ' Claim type "08" gets its own result list. The same digit means different results in
            ' the two lists, so the row's Yuhyung must be known before the list is built.
            ' skCodeInsert copies the first character of this cell into new rows.
            If Trim(Yuhyung) = "08" Then
                itemList.AddRange(New String() {" ",
                                                "1   치유",
                                                "2   사망",
                                                "3   전원",
                                                "4   중지",
                                                "5   계속",
                                                "6   요양중사망",
                                                "7   특진"})
            Else
                itemList.AddRange(New String() {" ",
                                                "1    계속",
                                                "2    이송",
                                                "3    회송",
                                                "4    사망",
                                                "9    퇴원(종결)"})
            End If

            [cType].Items = itemList.ToArray
            [cType].ListWidth = 120
            .Cells(Row, col).CellType = [cType]
        End With
    End Sub

    ''' <summary>
    ''' 상병코드출력콤보 ( 부위 )의 값을 설정함.
    ''' </summary>
    ''' <param name="Row">상병코드스프레드의 행번호</param>
    ''' <param name="Col">상병코드스프레드의 열번호</param>
    Sub skPartComboSet(ByVal Row As Integer, ByVal Col As Integer)
        Dim [cType] As New FarPoint.Win.Spread.CellType.ComboBoxCellType With {.Editable = True}
        Dim itemList As New List(Of String)

        With sprSk.Sheets(0)

            ' The side options are single letters followed by their labels.
            itemList.AddRange(New String() {" ",
                                            "L 좌측",
                                            "R 우측",
                                            "B 양측",
                                            "D 의증"})
            [cType].Items = itemList.ToArray
            [cType].ListWidth = 300
            .Cells(Row, Col).CellType = [cType]

        End With

    End Sub

    ''' <summary>
    ''' 상병코드출력콤보 (주배제)의 값을 설정함.
    ''' </summary>
    ''' <param name="Row">상병코드스프레드의 행번호</param>
    ''' <param name="Col">상병코드스프레드의 열번호</param>
    Sub skGubunComboSet(ByVal Row As Integer, ByVal Col As Integer)
        Dim [cType] As New FarPoint.Win.Spread.CellType.ComboBoxCellType With {.Editable = True}
        Dim itemList As New List(Of String)

        With sprSk.Sheets(0)
            ' Only "1" and "3" are offered besides the blank item.
            itemList.AddRange(New String() {" ",
                                            "1 주상병",
                                            "3 배제진단"})
            [cType].Items = itemList.ToArray
            [cType].ListWidth = 300
            .Cells(Row, Col).CellType = [cType]
        End With
    End Sub

    Private Sub sprChamgo_KeyDown(sender As Object, e As KeyEventArgs) Handles sprChamgo.KeyDown

        Dim Row As Integer = 0
        With sprChamgo.ActiveSheet
            Row = .ActiveRowIndex

            ' Delete removes the active row at once, with no confirmation. All other keys pass
            ' through unchanged.
            Select Case e.KeyCode
                Case Keys.Delete
                    .RemoveRows(Row, 1)

            End Select
        End With
    End Sub

    Private Sub chkDrugMangement_CheckedChanged(sender As Object, e As EventArgs) Handles chkDrugMangement.CheckedChanged
        Dim gFile As String = deR.dbGFile
        ' The check state controls whether cmdCheckAll is visible. The base list is reloaded from
        ' deR.dbGFile with the third argument equal to the check state.
        If chkDrugMangement.Checked = True Then
            cmdCheckAll.Visible = True
            giListLoad(gFile, sprListOfBase, True, False)
        Else
            cmdCheckAll.Visible = False
            giListLoad(gFile, sprListOfBase, False, False)
        End If
    End Sub

    Private Sub cmdCheckAll_Click(sender As Object, e As EventArgs) Handles cmdCheckAll.Click
        Dim lastRow As Integer


        With sprListOfBase.Sheets(0)
            ' An empty list exits before any controls are disabled or any tables are touched.
            lastRow = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
            If lastRow < 0 Then Exit Sub
        End With

        ' The controls stay disabled for the whole batch and are re-enabled only after the list
        ' has been reloaded.
        controlEnabled(False)

        Call addChasuNameSeek()

        ' gTableCheck and then allDeleteTables run on deR.dbAFile once, before the loop, so every
        ' row in the batch is processed against the same prepared table.
        gTableCheck(deR, deR.dbAFile)

        allDeleteTables(deR.dbAFile)

        With sprListOfBase.Sheets(0)
            ' The upper bound of a VB For loop is evaluated once, when the loop starts.
            For i As Integer = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                ' DoEvents keeps the window repainting during a long batch.
                Application.DoEvents()
                .SetActiveCell(i, 1)
                ' Each row is loaded as if it had been double-clicked. The insert functions below
                ' then read the header from scR.giR.
                listDoubleClicked(sprListOfBase, 0, i, deR.dbGFile, False)

                ' chkHemo takes precedence over chkDrugMangement. If neither is checked, the row
                ' is loaded but nothing is inserted. addSimsaStart(True) runs only when the insert
                ' returned True.
                If chkHemo.Checked = True Then
                    If hemoMediInsert() Then
                        addSimsaStart(True)
                    End If
                ElseIf chkDrugMangement.Checked = True Then
                    If drugMangaemnetInsert() Then
                        addSimsaStart(True)
                    End If
                End If
            Next
        End With

        addClear()
        addListLoad()
        controlEnabled(True)

    End Sub

    Private Function drugMangaemnetInsert() As Boolean
        Dim i As Integer
        Dim dt As DataTable
        Dim sql As String
        Dim symd As String
        Dim chongto As Integer

        ' gn rows for the current header are joined to ys rows whose ys_etc2 is '1' or '2'. The
        ' query returns the earliest gn_symd and the largest gn_chongto. The week filter is added
        ' only when deR.dbWeibgu is "2".
        sql = " SELECT MIN(gn_symd) AS symd, MAX(gn_chongto) AS maxchongto FROM gn" & deR.dbGFile & ", " & WSREC.DBDir & ".ys "
        sql = sql & " WHERE gn_yscode = ys_code "
        sql = sql & " AND ys_etc2 IN ( '1', '2' ) "
        sql = sql & " AND gn_saup = '" & scR.giR.Saup & "' "
        sql = sql & " AND gn_weibgu = '" & scR.giR.Weibgu & "' "
        sql = sql & " AND gn_chart = '" & scR.giR.Chart & "' "
        sql = sql & " AND gn_yuhyung = '" & scR.giR.Yuhyung & "' "
        sql = sql & " AND gn_ackgubun = '" & scR.giR.ackGubun & "' "
        sql = sql & " AND gn_gidup = " & scR.giR.Dup & " "
        sql = sql & " AND gn_yakgu <> '0' "
        If deR.dbWeibgu = "2" Then
            sql = sql & " AND gn_week = '" & scR.giR.Week & "' "
        End If
        sql = sql & " AND gn_inymd = '" & scR.giR.Inymd & "' "
        dt = My_SELECT(myCon, sql, deR.dbGDbName)

        ' An aggregate query returns one row even when nothing matches, with symd NULL. That is
        ' why the DBNull test, not the row count, is what detects no data.
        If dt.Rows.Count < 1 OrElse IsDBNull(dt.Rows(0).Item("symd")) Then
            dt.Dispose()
            dt = Nothing
            Return False
        End If

        symd = Trim(dt.Rows(0).Item("symd") & "")
        chongto = dt.Rows(0).Item("maxchongto")

        Dim cerCode As String = ""

        ' cerCode takes symd only when symd's first six characters equal the literal in the
        ' condition and symd is later than scR.giR.Chymd. In every other case it stays empty.
        If Microsoft.VisualBasic.Left(symd, 6) = "201906" And Trim(symd) > scR.giR.Chymd Then
            cerCode = symd
        End If

        ' Each insert targets the row after the last non-empty row of sprCode. The row is
        ' recomputed after the first insert, so the second line lands below it. The two calls
        ' differ only in their final boolean argument.
        i = sprCode.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
        ysCodeInsert(Me, i, "AL010", scR.giR.Yuhyung, False, False, False, False, 0, chongto, 0, 0, symd, cerCode, False)  '실시료

        i = sprCode.Sheets(0).GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
        ysCodeInsert(Me, i, "AL010", scR.giR.Yuhyung, False, False, False, False, 0, chongto, 0, 0, symd, cerCode, True)  '시행료

        dt.Dispose()
        dt = Nothing

        Return True

    End Function



End Class
