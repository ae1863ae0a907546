' Prepares the objection-application form on load: it picks the spreadsheet sheet that matches the
' table in sTbl, binds the tagged cells of that sheet, and fills in defaults (today's date,
' applicant data from WKSREC and the next document number). It also adds missing columns to the op
' or resimsa table and fills the business-number combo box from the doctor table. The cells bound
' in Kibonset are shared fields that SaupAdd and SaupQuery reuse, so Kibonset must run before
' them.
Imports cspModCommon
Imports cspModComSpread
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports MySql.Data.MySqlClient

Partial Public Class frmObjectionSinchung
    Inherits System.Windows.Forms.Form

    Private Sub frmObjectionSinchung_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Ctrl+C copies the selected cells as text while the sheet has focus.
        Spr.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused).Put(New Keystroke(Keys.C, Keys.Control), SpreadActions.ClipboardCopyAsString)

        Me.Location = New System.Drawing.Point(100, 0)
        ' The order of the calls below matters: spreadSheetSetting sets nSheet, and Kibonset binds
        ' sCellSaup, before SaupAdd and SaupQuery use them.
        SpreadSetCursor(Me)
        spreadSheetSetting()
        Call RowAdd(KibonRows)
        Call GetTag()    '출력물 좌표
        Call Kibonset()  '기본양식 지정
        Call OpConv1() '고유번호 건물 토지 구분 관련
        Call OpConv() ' 테이블 구조변경시
        Call SaupAdd() '2017년 3월 9일 추가 사업자번호
        ' SaupQuery runs again after SaupAdd swaps in the combo cell type, so the name and code
        ' cells match the selected business entry.
        Call SaupQuery()
        Call DataQuery("")

    End Sub

    Private Sub spreadSheetSetting()
        ' A value of "op" shows sheet 0, and any other table shows sheet 1. The nSheet value
        ' chosen here is the sheet that every later method writes to.
        If Trim(sTbl) = "op" Then
            nSheet = 0
            With Spr
                .Sheets(0).Visible = True
                .Sheets(1).Visible = False
            End With
        Else
            nSheet = 1
            With Spr
                .Sheets(1).Visible = True
                .Sheets(0).Visible = False
            End With
        End If
    End Sub
    '20201207
    Friend Sub FirstSetting() ' 각시트 테이터셋에 필드 인덱스와 관련
    End Sub

    Private Sub Kibonset()
        Dim MaxNum As String = ""

        ' Cells are found by their tags, not by fixed positions, so moving a tagged cell in the
        ' layout does not break these references.
        With Spr.Sheets(nSheet)
            sCellSinchungin = .GetCellFromTag(Nothing, "신청인")
            sCellTel = .GetCellFromTag(Nothing, "전화번호")
            sCellAddress = .GetCellFromTag(Nothing, "주소")
            txtNum = .GetCellFromTag(Nothing, "문서번호")
            sCellSaup = .GetCellFromTag(Nothing, "사업자")
            sCellYY = .GetCellFromTag(Nothing, "년")
            sCellMM = .GetCellFromTag(Nothing, "월")
            sCellDD = .GetCellFromTag(Nothing, "일")
            .Cells(sCellYY.Row.Index, sCellYY.Column.Index).Value = Format(Now, "yyyy")
            .Cells(sCellMM.Row.Index, sCellMM.Column.Index).Value = Format(Now, "MM")
            .Cells(sCellDD.Row.Index, sCellDD.Column.Index).Value = Format(Now, "dd")

            ' The default business entry is the first one, so the applicant name, phone and
            ' address below come from WKSREC(1).
            .Cells(sCellSaup.Row.Index, sCellSaup.Column.Index).Value = "01 사업자"
            .Cells(sCellSinchungin.Row.Index, sCellSinchungin.Column.Index).Value = WKSREC(1).Daepyo
            .Cells(sCellTel.Row.Index, sCellTel.Column.Index).Value = WKSREC(1).TelNo
            .Cells(sCellAddress.Row.Index, sCellAddress.Column.Index).Value = WKSREC(1).Address
            ' 명칭 and 기호 follow that 사업자 (the re-review sheet's clear empties them).
            Call SaupQuery()

            Call OpMaxNum(MaxNum)
            Spr.Sheets(nSheet).Cells(txtNum.Row.Index, txtNum.Column.Index).Value = MaxNum
            ComType.Text = "문서번호"
            TxtType.Text = ""
        End With
    End Sub

    ''' <summary>
    ''' Returns the next document number as eight zero-padded digits. For example, if the max op_num
    ''' is "00000041", Val gives 41, adding one gives 42, and the result is "00000042".
    ''' </summary>
    Private Sub OpMaxNum(ByRef MaxNum As String)

        Dim Ds As DataTable
        Dim sSql As String = ""
        ' ifnull turns an empty table's NULL max into "", which the code below maps to "00000001".
        sSql = " SELECT ifnull(max(op_num), '') FROM " + sTbl
        Ds = My_SELECT(myCon, sSql, WSREC.DBDir)

        If Ds.Rows.Count <> 0 Then
            With Ds.Rows(0)
                MaxNum = .Item(0)
                If MaxNum = "" Then
                    MaxNum = "00000001"
                Else
                    MaxNum = Val(MaxNum) + 1
                    MaxNum = Format(Val(MaxNum), "00000000")
                End If

            End With

        Else
            MaxNum = "00000001"
        End If
        Ds = Nothing

    End Sub


    ''' <summary>
    ''' Runs SHOW COLUMNS on TbName and filters the returned Field column for FieldName. The result
    ''' is False when the table check fails, no rows come back, or no row matches.
    ''' </summary>
    Private Function FieldExist(DbName As String, TbName As String, FieldName As String) As Boolean
        Dim Ds As DataTable
        Dim sSql As String = ""

        If TableExist(myCon, "", WSREC.DBDir, "op", False) = True Then

            sSql = " SHOW COLUMNS from " & TbName & " "
            Ds = My_SELECT(myCon, sSql, WSREC.DBDir)

            If Ds.Rows.Count > 0 Then
                If Ds.Select("Field = '" & FieldName & "' ").Length > 0 Then
                    FieldExist = True
                Else
                    FieldExist = False
                End If
            Else
                FieldExist = False
            End If

        Else
            FieldExist = False
        End If

    End Function

    Private Sub OpConv1()
        Dim sSql As String = ""
        ' Adds the op_bunryu column to whichever table sTbl names, if that table lacks it.
        If FieldExist(WSREC.DBDir, sTbl, "op_bunryu") = False Then
            sSql = " Alter Table " + sTbl + " ADD COLUMN   op_bunryu  char(1) "
            My_EXECUTE(myCon, sSql, WSREC.DBDir)
        End If


        If Err.Number = "-2147467259" Then
            Exit Sub
        End If
    End Sub

    Private Sub OpConv() '공시지가 테이블 구조변경시
        Dim sSql As String = ""
        ' The op table and the resimsa table get the same four columns. For example, if only
        ' op_etc2 and op_etc3 are missing, the statement becomes " ALTER TABLE op ADD COLUMN
        ' op_etc2 VARCHAR(60) , ADD COLUMN op_etc3 VARCHAR(60)".
        If sTbl = "op" Then
            If FieldExist(WSREC.DBDir, "op", "op_saup") = False Then
                ' Each clause ends with a comma; the last comma is trimmed before the statement runs.
                sSql = "  ADD COLUMN op_saup CHAR(2) , "
            End If
            If FieldExist(WSREC.DBDir, "op", "op_etc1") = False Then
                sSql &= "  ADD  COLUMN  op_etc1 VARCHAR(60) ,  "
            End If
            If FieldExist(WSREC.DBDir, "op", "op_etc2") = False Then
                sSql &= "  ADD  COLUMN  op_etc2 VARCHAR(60) , "
            End If
            If FieldExist(WSREC.DBDir, "op", "op_etc3") = False Then
                sSql &= "  ADD  COLUMN  op_etc3 VARCHAR(60) , "
            End If
            ' The combined ALTER runs when at least one of the columns is missing.
            If sSql <> "" Then
                My_EXECUTE(myCon, " ALTER  TABLE   op " & sSql.Trim().TrimEnd(","c), WSREC.DBDir)
                Exit Sub
            End If
        Else
            If FieldExist(WSREC.DBDir, "resimsa", "op_saup") = False Then
                sSql = "  ADD COLUMN op_saup CHAR(2) , "
            End If
            If FieldExist(WSREC.DBDir, "resimsa", "op_etc1") = False Then
                sSql &= "  ADD  COLUMN  op_etc1 VARCHAR(60) ,  "
            End If
            If FieldExist(WSREC.DBDir, "resimsa", "op_etc2") = False Then
                sSql &= "  ADD  COLUMN  op_etc2 VARCHAR(60) , "
            End If
            If FieldExist(WSREC.DBDir, "resimsa", "op_etc3") = False Then
                sSql &= "  ADD  COLUMN  op_etc3 VARCHAR(60) , "
            End If
            If sSql <> "" Then
                My_EXECUTE(myCon, " ALTER  TABLE   resimsa " & sSql.Trim().TrimEnd(","c), WSREC.DBDir)
            End If
        End If

    End Sub


    Private Sub SaupAdd() '2017년 3월 9일 추가 사업자번호
        ' The business cell turns into a combo box, so the user can only pick from the generated
        ' labels.
        Spr.Sheets(nSheet).Cells(sCellSaup.Row.Index, sCellSaup.Column.Index).CellType = CmbSaup

        Dim sSql As String = ""
        sSql = " SELECT DISTINCT doctor_saup FROM doctor"
        sSql &= " ORDER BY doctor_saup ASC"

        Dim Dss As DataTable = My_SELECT(myCon, sSql, WSREC.DBDir)

        Dim Itemss() As String = Nothing
        ' Labels are numbered by row position (j + 1, two digits), not by the doctor_saup value
        ' itself. With three distinct rows, the labels start with 01, 02 and 03. With no rows,
        ' Itemss stays Nothing.
        For j As Integer = 0 To Dss.Rows.Count - 1
            ReDim Preserve Itemss(j)
            With Dss.Rows(j)
                Itemss(j) = Format((j + 1), "00 사업자")
            End With
        Next
        CmbSaup.Items = Itemss
    End Sub

    ''' <summary>
    ''' Uses the two-digit prefix of the business cell, such as 01 from "01 사업자", as the WKSREC
    ''' index and writes that entry's SangHo and Yoyangno into the cells tagged 명칭 and 기호.
    ''' </summary>
    Private Sub SaupQuery()
        Dim Saupjulno As String

        With Spr.Sheets(nSheet)
            Saupjulno = Microsoft.VisualBasic.Left(.Cells(sCellSaup.Row.Index, sCellSaup.Column.Index).Value, 2)
            sCellMyung = .GetCellFromTag(Nothing, "명칭")
            sCellKiho = .GetCellFromTag(Nothing, "기호")
            .Cells(sCellMyung.Row.Index, sCellMyung.Column.Index).Value = WKSREC(Saupjulno).SangHo
            .Cells(sCellKiho.Row.Index, sCellKiho.Column.Index).Value = WKSREC(Saupjulno).Yoyangno
        End With

    End Sub


End Class
