' Saves an objection request from the spreadsheet into a MySQL table and fills the print record
' PrtR in the same pass. RequestSave reads fixed header cells and then each numbered detail row,
' deletes the stored rows for the document number, and writes one REPLACE per line inside a
' transaction. When sTbl is "resimsa" it hands the work to RequestSaveSimsa, which reads cells by
' tag name and gathers detail lines through prtSubRecordSetting and prtRecordSetting before
' deleting and rewriting. Both paths share the form-level PrtR and call printRecordSetting with
' the same index used for its arrays. The two text helpers split a string by drawn width in a
' fixed font.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports cspControls
Imports cspModCommon
Imports System.Linq
Imports Newtonsoft.Json
Imports FarPoint.Win.Spread.CellType
Partial Public Class frmObjectionSinchung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Free text is placed between single quotes in the SQL strings below, so it goes through
    ''' MySqlHelper.EscapeString to keep quotes inside the literal. Nothing becomes "" so the
    ''' concatenation still yields a valid empty literal.
    ''' </summary>
    Private Shared Function SqlText(value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Returns True only after COMMIT has run. Every refusal shows a message and returns False; a
    ''' refusal after the transaction has started rolls it back first.
    ''' </summary>
    Private Function RequestSave() As Boolean
        '프린트 레코드 등록
        Dim Sc As Integer

        ' The resimsa save reads its sheet by tag names rather than fixed cell positions, so it
        ' takes over completely and none of the code below runs for that table.
        If Trim(sTbl) = "resimsa" Then
            RequestSave = RequestSaveSimsa() '본심사 정보 저장
            Exit Function
        End If

        ' Sc is used as the number of detail lines; when it is zero the save stops before the
        ' database is touched.
        Call SunbunCnt(Sc)

        If Sc = 0 Then
            Call Msg("순번은 숫자로 순서대로 입력하세요.!!!", MessageBoxButtons.OK, 1, "")
            RequestSave = False
            Exit Function
        End If

        ' PrtR must be reset before its arrays are grown, or values from an earlier save would be
        ' preserved into this one.
        PrtR.Initialize()

        ' Sc is the upper bound, so each array has slots 0 to Sc; the loop below fills only 1 to
        ' Sc.
        ReDim Preserve PrtR.sCellDup(Sc)
        ReDim Preserve PrtR.sCellMilyun(Sc)
        ReDim Preserve PrtR.sCellSuname(Sc)
        ReDim Preserve PrtR.sCellWeibgu(Sc)
        ReDim Preserve PrtR.sCellKumak1(Sc)
        ReDim Preserve PrtR.sCellKumak2(Sc)
        ReDim Preserve PrtR.sCellSayu(Sc)
        ReDim Preserve PrtR.sCellChumbu(Sc)
        ReDim Preserve PrtR.sCellJulNum(Sc)
        ReDim Preserve PrtR.sCellGyobu(Sc)

        With Spr.Sheets(nSheet)
            '태그값 지정
            Call GetTag()

            ' Only the first two characters of the business cell are kept, after trimming, and an
            ' empty result is refused.
            PrtR.sCellSaup = Trim(Strings.Left(CStr(.Cells(sCellSaup.Row.Index, sCellSaup.Column.Index).value), 2))

            '사업자
            If PrtR.sCellSaup = "" Then
                Call Msg("사업자를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
                RequestSave = False
                Exit Function
            End If

            ' The document number is padded to eight digits, so 123 becomes "00000123". Text that
            ' Val cannot read becomes "00000000"; a blank cell is refused below.
            PrtR.txtNum = Format(Val(.Cells(txtNum.Row.Index, txtNum.Column.Index).value), "00000000")

            '문서번호
            If Trim(CStr(.Cells(txtNum.Row.Index, txtNum.Column.Index).value)) = "" Then
                Call Msg("문서번호를 입력하세요.!!!", MessageBoxButtons.OK, 1, "")
                RequestSave = False
                Exit Function
            End If

            Dim SQL As String
            ' For the op table the category is "1" when the simple review box is checked and "2"
            ' when the medical box is; with neither checked it keeps whatever Initialize gave it.
            If sTbl = "op" Then
                SQL = "DELETE FROM op WHERE op_num = '" & PrtR.txtNum & "' "
                If .Cells(sCellDansunSimsa.Row.Index, sCellDansunSimsa.Column.Index).value = True Then
                    PrtR.sCellBunryu = "1"
                ElseIf .Cells(sCellMedicalSimsa.Row.Index, sCellMedicalSimsa.Column.Index).value = True Then
                    PrtR.sCellBunryu = "2"
                End If
            Else
                SQL = "DELETE FROM resimsa WHERE op_num = '" & PrtR.txtNum & "' "
            End If
            ' The delete and the row writes are one unit: a line refused below rolls the delete back.
            Call My_EXECUTE(myCon, "START TRANSACTION", WSREC.DBDir)
            ' All stored rows for this document number are removed first, so lines deleted from
            ' the sheet do not survive the REPLACE writes that follow.
            Call My_EXECUTE(myCon, SQL, WSREC.DBDir)

            '기호
            PrtR.sCellKiho = CStr(.Cells(sCellKiho.Row.Index, sCellKiho.Column.Index).value)
            '명칭
            PrtR.sCellMyung = CStr(.Cells(sCellMyung.Row.Index, sCellMyung.Column.Index).value)
            '진료부야
            PrtR.sCellJinPart = CStr(.Cells(sCellJinPart.Row.Index, sCellJinPart.Column.Index).value)
            '접수번호
            PrtR.sCellJupNum = CStr(.Cells(sCellJupNum.Row.Index, sCellJupNum.Column.Index).value)
            '묶음번호
            PrtR.sCellMcNum = CStr(.Cells(sCellMcNum.Row.Index, sCellMcNum.Column.Index).value)
            '심사차수
            PrtR.sCellSChasu = CStr(.Cells(sCellSChasu.Row.Index, sCellSChasu.Column.Index).value)
            '통보일자
            PrtR.sCellTYmd = CStr(.Cells(sCellTYmd.Row.Index, sCellTYmd.Column.Index).value)
            ' Year, month and day are padded to four, two and two digits and joined into an
            ' eight-digit string; a blank or unreadable part becomes zeros.
            PrtR.sCellYY = Format(Val(.Cells(sCellYY.Row.Index, sCellYY.Column.Index).value), "0000") & Format(Val(.Cells(sCellMM.Row.Index, sCellMM.Column.Index).value), "00") & Format(Val(.Cells(sCellDD.Row.Index, sCellDD.Column.Index).value), "00")

            Dim stRow As Integer

            ' Worked indexing: with the turn-number header on sheet row 10 and Sc = 3, stRow is
            ' 11, i runs from 12 to 14, and the array index i - stRow runs from 1 to 3.
            stRow = sCellTurnNum.Row.Index + 1
            For i = stRow + 1 To sCellTurnNum.Row.Index + Sc + 1
                ' Each slot is reset before its cells are read, so a cell left empty stores a zero
                ' or an empty string.
                PrtR.sCellDup(i - stRow) = 0
                PrtR.sCellMilyun(i - stRow) = ""
                PrtR.sCellSuname(i - stRow) = ""
                PrtR.sCellWeibgu(i - stRow) = ""
                PrtR.sCellKumak1(i - stRow) = 0
                PrtR.sCellKumak2(i - stRow) = 0
                PrtR.sCellSayu(i - stRow) = ""
                PrtR.sCellChumbu(i - stRow) = ""
                PrtR.sCellJulNum(i - stRow) = ""
                PrtR.sCellGyobu(i - stRow) = ""

                '순번
                If Not IsNothing(.Cells(i, OpColumn.순번).value) And IsNumeric(.Cells(i, OpColumn.순번).value) = True Then
                    PrtR.sCellDup(i - stRow) = CInt(.Cells(i, OpColumn.순번).value)
                Else
                    ' An empty or non-numeric 순번 undoes the delete already run, so the stored rows
                    ' stay as they were.
                    Call My_EXECUTE(myCon, "ROLLBACK", WSREC.DBDir)
                    Call Msg("순번은 숫자로 순서대로 입력하세요.!!!", MessageBoxButtons.OK, 1, "")
                    RequestSave = False
                    Exit Function
                End If
                '명세서일련번호 
                PrtR.sCellMilyun(i - stRow) = CStr(.Cells(i, OpColumn.명세서일련번호).value)
                '수진자성명
                PrtR.sCellSuname(i - stRow) = CStr(.Cells(i, OpColumn.수진자성명).value)
                '진료구분
                If .Cells(i, OpColumn.진료구분).value = "외래" Then
                    ' "외래" is stored as "2"; every other value, blank included, is stored as "1".
                    PrtR.sCellWeibgu(i - stRow) = "2"
                Else
                    PrtR.sCellWeibgu(i - stRow) = "1"
                End If
                'I항금액
                If (Not IsNumeric(.Cells(i, OpColumn.I항금액).value()) And Trim(CStr(.Cells(i, OpColumn.I항금액).value())) <> "") Then
                    ' A non-numeric amount is refused, but a blank one passes and is stored as 0.
                    Call My_EXECUTE(myCon, "ROLLBACK", WSREC.DBDir)
                    Call Msg("금액은 숫자로 입력해주세요.", MessageBoxButtons.OK, 1, "")
                    RequestSave = False
                    Exit Function
                End If
                If Not IsNothing(.Cells(i, OpColumn.I항금액).value) Then
                    ' Commas are stripped before Val parses the amount, so "1,234" is stored as
                    ' 1234.
                    PrtR.sCellKumak1(i - stRow) = CDbl(Trim(CStr(Val(Replace(.Cells(i, OpColumn.I항금액).value, ",", "")))))
                End If
                'II항금액
                If (Not IsNumeric(.Cells(i, OpColumn.II항금액).value()) And Trim(CStr(.Cells(i, OpColumn.II항금액).value())) <> "") Then
                    Call My_EXECUTE(myCon, "ROLLBACK", WSREC.DBDir)
                    Call Msg("금액은 숫자로 입력해주세요.", MessageBoxButtons.OK, 1, "")
                    RequestSave = False
                    Exit Function
                End If
                If Not IsNothing(.Cells(i, OpColumn.II항금액).value) Then
                    PrtR.sCellKumak2(i - stRow) = CDbl(Trim(CStr(Val(Replace(.Cells(i, OpColumn.II항금액).value, ",", "")))))
                End If
                '사유
                PrtR.sCellSayu(i - stRow) = CStr(.Cells(i, OpColumn.사유).value)
                '선호출인경우
                .Cells(i, OpColumn.첨부서류).CellType = CmbChumbu
                ' The cell is set to the attachment combo type before it is read; when it holds a
                ' value, only its first character is kept as the code.
                If (.Cells(i, OpColumn.첨부서류).value) <> vbEmpty Then
                    PrtR.sCellChumbu(i - stRow) = Strings.Left(CStr(.Cells(i, OpColumn.첨부서류).value), 1)
                End If
                '줄번호
                PrtR.sCellJulNum(i - stRow) = CStr(.Cells(i, OpColumn.줄번호).value)
                '교부번호
                PrtR.sCellGyobu(i - stRow) = CStr(.Cells(i, OpColumn.교부번호).value)
                '****DB Table에 저장

                SQL = " REPLACE INTO " & sTbl & " (op_num, op_jupnum, op_mcnum, op_schasu, op_tymd, op_milyun, " & If(sTbl = "op", "op_gyobu, ", "") & " op_julnum, op_yoyangno, "
                SQL = SQL & " op_jinpart, op_suname, op_weibgu, op_kumak1, op_kumak2, op_sayu, op_chumbu, op_balymd, op_user, op_bunryu, op_saup, op_etc1, op_etc2, op_etc3 ) VALUES ( "
                SQL = SQL & " '" & PrtR.txtNum & "', '" & SqlText(PrtR.sCellJupNum) & "', '" & SqlText(PrtR.sCellMcNum) & "', '" & SqlText(PrtR.sCellSChasu) & "', '" & SqlText(PrtR.sCellTYmd) & "', "
                SQL = SQL & " '" & SqlText(PrtR.sCellMilyun(i - stRow)) & "', "
                ' The op_gyobu column is written only for the op table, matching the column list
                ' opened just above.
                If sTbl = "op" Then
                    SQL = SQL & " '" & SqlText(PrtR.sCellGyobu(i - stRow)) & "', "
                End If
                SQL = SQL & " '" & SqlText(PrtR.sCellJulNum(i - stRow)) & "', '" & SqlText(PrtR.sCellKiho) & "', '" & SqlText(PrtR.sCellJinPart) & "', "
                ' The visit type and both amounts go in without quotes: the type is a fixed "1" or
                ' "2" and the amounts are numbers.
                SQL = SQL & " '" & SqlText(PrtR.sCellSuname(i - stRow)) & "', '" & PrtR.sCellWeibgu(i - stRow) & "', " & PrtR.sCellKumak1(i - stRow) & ", " & PrtR.sCellKumak2(i - stRow) & ", "
                SQL = SQL & " '" & SqlText(PrtR.sCellSayu(i - stRow)) & "', '" & SqlText(PrtR.sCellChumbu(i - stRow)) & "', '" & PrtR.sCellYY & "', '" & SqlText(USERNAME) & "', '" & PrtR.sCellBunryu & "', "
                ' The three spare columns are each written as a single space here.
                SQL = SQL & " '" & SqlText(PrtR.sCellSaup) & "', ' ', ' ', ' ' ) "

                ' REPLACE writes each line; printRecordSetting then receives the same index so
                ' print and database rows stay aligned.
                Call My_EXECUTE(myCon, SQL, WSREC.DBDir)
                printRecordSetting(PrtR, i - stRow)

            Next
        End With

        ' Committing only after the loop means a refusal on any line leaves the table unchanged.
        Call My_EXECUTE(myCon, "COMMIT", WSREC.DBDir)
        Return True
    End Function

    Private Function prtSubRecordSetting(sv As SheetView, Row As Integer, ByRef opsR As objectionPrtSubRecord) As Boolean
        opsR.Initialize()

        With sv

            ' A blank 순번 makes the caller skip the row rather than refuse the save. Columns are
            ' found by header name through CellX. Unlike RequestSave, "입원" maps to "1" and
            ' anything else to "2", and a non-numeric amount becomes 0 instead of being refused.
            If Trim(CStr(cspModComSpread.CellX(sv, Row, "순번").Value)) = "" Then

                Return False

            Else
                '순번
                opsR.sCellDup = cspModComSpread.CellX(sv, Row, "순번").Value
                '순서없는 순번 입력시 에러처리 On
                If Trim(CStr(opsR.sCellDup)) = "" Then
                    Return False
                End If

                '명세서일련번호 
                opsR.sCellMilyun = cspModComSpread.CellX(sv, Row, "명세서일련번호").Value
                '수진자성명
                opsR.sCellSuname = cspModComSpread.CellX(sv, Row, "수진자명").Value
                '진료구분
                opsR.sCellWeibgu = If(Trim(CStr(cspModComSpread.CellX(sv, Row, "진료구분").Value)) = "입원", "1", "2")
                'I항금액
                opsR.sCellKumak1 = If(IsNumeric(cspModComSpread.CellX(sv, Row, "I항").Value), CDbl(cspModComSpread.CellX(sv, Row, "I항").Value), 0)
                'II항금액
                opsR.sCellKumak2 = If(IsNumeric(cspModComSpread.CellX(sv, Row, "II항").Value), CDbl(cspModComSpread.CellX(sv, Row, "II항").Value), 0)
                '줄번호
                opsR.sCellJulNum = cspModComSpread.CellX(sv, Row, "줄번호").Value
                ' The adjustment reason code is carried through prtRecordSetting to the op_etc1
                ' column.
                opsR.sCellSayuCode = cspModComSpread.CellX(sv, Row, "조정사유").Value
                '사유
                opsR.sCellSayu = cspModComSpread.CellX(sv, Row, "사유").Value
                '선호출인경우
                opsR.sCellChumbu = Strings.Left(CStr(cspModComSpread.CellX(sv, Row, "첨부서류").Value), 1)
                opsR.beginLine = False

            End If
        End With

        Return True
    End Function

    Private Sub prtRecordSetting(ByRef oprtR As ObjectionPrtRecord, opsR As objectionPrtSubRecord, Count As Integer)
        ReDim Preserve oprtR.sCellDup(Count)
        ReDim Preserve oprtR.sCellMilyun(Count)
        ReDim Preserve oprtR.sCellSuname(Count)
        ReDim Preserve oprtR.sCellWeibgu(Count)
        ReDim Preserve oprtR.sCellKumak1(Count)
        ReDim Preserve oprtR.sCellKumak2(Count)
        ReDim Preserve oprtR.sCellSayu(Count)
        ReDim Preserve oprtR.sCellChumbu(Count)
        ReDim Preserve oprtR.sCellJulNum(Count)
        ReDim Preserve oprtR.sCellGyobu(Count)
        ReDim Preserve oprtR.sCellSayuCode(Count)

        oprtR.sCellDup(Count) = opsR.sCellDup
        oprtR.sCellMilyun(Count) = opsR.sCellMilyun
        oprtR.sCellSuname(Count) = opsR.sCellSuname
        oprtR.sCellWeibgu(Count) = opsR.sCellWeibgu
        oprtR.sCellKumak1(Count) = opsR.sCellKumak1
        oprtR.sCellKumak2(Count) = opsR.sCellKumak2
        oprtR.sCellSayu(Count) = opsR.sCellSayu
        oprtR.sCellChumbu(Count) = opsR.sCellChumbu
        oprtR.sCellJulNum(Count) = opsR.sCellJulNum
        oprtR.sCellGyobu(Count) = opsR.sCellGyobu
        oprtR.sCellSayuCode(Count) = opsR.sCellSayuCode
    End Sub

    ''' <summary>
    ''' 본심사 이의신청 정보 저장
    ''' </summary>
    ''' <returns></returns>
    Private Function RequestSaveSimsa() As Boolean
        ' Statements here run one by one through My_EXECUTE, without START TRANSACTION or COMMIT.
        Dim SQL As String

        ' Detail lines are taken only from rows strictly between the rows named "내역위" and "내역아래".
        Dim sv As SheetView = Spr.Sheets(nSheet)
        With sv


            '태그 범위 정보 매핑:상단
            Dim sThead As Integer = .Rows("내역위").Index
            '태그 범위 정보 매핑:내역아래
            Dim sTBottom = .Rows("내역아래").Index

            ' PrtR is reset so prtRecordSetting can grow its arrays from scratch.
            PrtR.Initialize()
            '태그 매핑 (단순 input 정보)
            '사업자
            PrtR.sCellSaup = Strings.Left(getValueFromCellTag(sv, "사업자"), 2)
            ' The same two-character business check as RequestSave, read by tag name.
            If Trim(PrtR.sCellSaup) = "" Then
                Call Msg("사업자를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
                RequestSaveSimsa = False
                Exit Function
            End If
            '문서번호
            PrtR.txtNum = Format(Val(getValueFromCellTag(sv, "문서번호")), "00000000")
            ' The number is padded to eight digits as in RequestSave; a blank tag value is
            ' refused.
            If Trim(getValueFromCellTag(sv, "문서번호")) = "" Then
                Call Msg("문서번호를 입력하세요.!!!", MessageBoxButtons.OK, 1, "")
                RequestSaveSimsa = False
                Exit Function
            End If

            '명칭
            PrtR.sCellMyung = Trim(getValueFromCellTag(sv, "명칭"))
            '기호
            PrtR.sCellKiho = Trim(getValueFromCellTag(sv, "기호"))
            '진료분야
            PrtR.sCellJinPart = Trim(getValueFromCellTag(sv, "진료분야"))
            '접수번호
            PrtR.sCellJupNum = Trim(getValueFromCellTag(sv, "접수번호"))
            '묶음번호
            PrtR.sCellMcNum = Trim(getValueFromCellTag(sv, "묶음번호"))
            '심사차수
            PrtR.sCellSChasu = Trim(getValueFromCellTag(sv, "심사차수"))
            '통보일자
            PrtR.sCellTYmd = Trim(getValueFromCellTag(sv, "통보일자"))

            ' Built the same way as in RequestSave: an eight-digit year, month and day string.
            PrtR.sCellYY = Format(Val(getValueFromCellTag(sv, "년")), "0000") &
                Format(Val(getValueFromCellTag(sv, "월")), "00") &
                Format(Val(getValueFromCellTag(sv, "일")), "00")

            '신청인
            PrtR.sCellSinchungin = Trim(getValueFromCellTag(sv, "신청인"))
            '전화번호
            PrtR.sCellTel = Trim(getValueFromCellTag(sv, "전화번호"))
            '주소
            PrtR.sCellAddress = Trim(getValueFromCellTag(sv, "주소"))
            '건수
            PrtR.sCellGunsuTotal = Trim(getValueFromCellTag(sv, "건수"))
            '총액
            PrtR.sCellBiyongTotal = Trim(getValueFromCellTag(sv, "총액"))

            ' Count is both the number of accepted lines and the upper bound of PrtR's arrays, so
            ' slot 0 stays unused.
            Dim Count As Integer = 0
            Dim opsR As objectionPrtSubRecord = New objectionPrtSubRecord()
            ' begin 과 end 값을 기준으로 내역정보 취득
            For i As Integer = sThead + 1 To sTBottom - 1


                ' Rows with a blank 순번 are skipped without a gap: if only the first and third rows
                ' qualify, they land in slots 1 and 2 and Count ends at 2.
                If prtSubRecordSetting(sv, i, opsR) Then
                    Count += 1
                    prtRecordSetting(PrtR, opsR, Count)
                End If

            Next

            ' With no accepted lines nothing is deleted or written.
            If Count < 1 Then
                Call Msg("저장할 내역이 없습니다.!!!", MessageBoxButtons.OK, 1, "")
                RequestSaveSimsa = False
            Else
                ' The stored rows for this document number are cleared first so removed lines
                ' disappear.
                SQL = " 
        DELETE FROM resimsa 
        WHERE op_num = '" & PrtR.txtNum & "' "
                Call My_EXECUTE(myCon, SQL, WSREC.DBDir)

                ' After prtRecordSetting, UBound equals Count, so this visits each accepted line
                ' once.
                For i As Integer = 1 To UBound(PrtR.sCellDup)

                    SQL = " REPLACE INTO " & sTbl & " (op_num, op_jupnum, op_mcnum, op_schasu, op_tymd, op_milyun, op_julnum, op_yoyangno, "
                    SQL = SQL & " op_jinpart, op_suname, op_weibgu, op_kumak1, op_kumak2, op_sayu, op_chumbu, op_balymd, op_user, op_bunryu, op_saup, op_etc1, op_etc2, op_etc3 ) VALUES ( "
                    SQL = SQL & " '" & PrtR.txtNum & "', '" & SqlText(PrtR.sCellJupNum) & "', '" & SqlText(PrtR.sCellMcNum) & "', '" & SqlText(PrtR.sCellSChasu) & "', '" & SqlText(PrtR.sCellTYmd) & "', "
                    SQL = SQL & " '" & SqlText(PrtR.sCellMilyun(i)) & "', "
                    SQL = SQL & " '" & SqlText(PrtR.sCellJulNum(i)) & "', '" & SqlText(PrtR.sCellKiho) & "', '" & SqlText(PrtR.sCellJinPart) & "', "
                    SQL = SQL & " '" & SqlText(PrtR.sCellSuname(i)) & "', '" & PrtR.sCellWeibgu(i) & "', " & PrtR.sCellKumak1(i) & ", " & PrtR.sCellKumak2(i) & ", "
                    SQL = SQL & " '" & SqlText(PrtR.sCellSayu(i)) & "', '" & SqlText(PrtR.sCellChumbu(i)) & "', '" & PrtR.sCellYY & "', '" & SqlText(USERNAME) & "', '" & SqlText(PrtR.sCellBunryu) & "', "
                    ' The adjustment reason code fills op_etc1; the other two spare columns get
                    ' empty strings.
                    SQL = SQL & " '" & SqlText(PrtR.sCellSaup) & "', '" & SqlText(PrtR.sCellSayuCode(i)) & "', '', '' ) "

                    Call My_EXECUTE(myCon, SQL, WSREC.DBDir)
                    ' The same index as the REPLACE keeps the print record in step with the saved
                    ' rows.
                    printRecordSetting(PrtR, i)

                Next

                ' True is returned only once every line has been sent.
                RequestSaveSimsa = True
            End If

        End With
    End Function

    ''' <summary>
    ''' 지정된 문자열을 해당 폰트 길이 기준으로 줄바꿈
    ''' </summary>
    ''' <param name="textValue">문자열</param>
    ''' <returns>길이, 줄바꿈 처리된 문자열</returns>
    Private Function textWidthSlice(textValue As String) As String
        ' SplitWidth breaks the text into pieces that fit a width of 300 in 9-point Gulim, and the
        ' pieces are joined with CRLF.
        Dim font = New Font("굴림", 9)
        Dim textRet = cspModCommon.CsString.SplitWidth(textValue, font, 300)
        Return String.Join(vbCrLf, textRet)
    End Function

    ''' <summary>
    ''' 문자열을 파라미터 수만큼 분할하여 String 배열로 리턴
    ''' </summary>
    ''' <param name="textValue">문자열</param>
    ''' <returns>String 배열</returns>
    Private Function textWidthSliceToArray(textValue As String) As String()
        ' Same split as textWidthSlice but returned as an array, one element per piece.
        Dim font = New Font("굴림", 9)
        Return cspModCommon.CsString.SplitWidth(textValue, font, 300).ToArray
    End Function

End Class
