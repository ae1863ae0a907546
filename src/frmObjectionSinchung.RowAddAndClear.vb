' Builds, resets and totals the data rows of the objection-request grid on the form's spreadsheet.
' The data block of the default layout lies between the tagged "순번" header and the tagged "기준"
' row, while the resimsa clear uses the named rows "내역위" and "내역아래" instead. DataRowClear brings
' the block back to KibonRows rows by removing rows and calling RowAdd, which hands off to
' RowAddResimsa when nSheet is 1. RowAdd re-reads the shared fields sCellTurnNum and sCellKijun
' from their tags, so code that runs after it sees where the anchors moved. Gaesan loads the
' records of one request number, writes their count and sums amounts read from the grid into the
' cost total.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports cspModCommon
Imports cspModComSpread
Imports MySql.Data.MySqlClient

Partial Public Class frmObjectionSinchung
    Inherits System.Windows.Forms.Form

#Region " Cell Declare "

    '--------------------------------------------
    '--------------------------------------------

#End Region

#Region " Row Add, Remove, Clear, "
    ''' <summary>
    ''' Inserts Rcnt formatted data rows directly above the "기준" row, then redraws borders over the
    ''' whole data block, so the block ends up Rcnt rows longer.
    ''' </summary>
    Private Sub RowAdd(Rcnt As Integer) '행추가
        ' Sheet 1 has a different column layout, so it takes its own insert routine.
        If nSheet = 1 Then
            RowAddResimsa(Rcnt)
            Exit Sub
        End If

        Dim i As Integer = 0
        Dim myCnt As Integer

        With Spr.Sheets(nSheet)
            ' These are form fields, not locals, so DataRowClear reads the refreshed positions
            ' after it calls this method.
            sCellTurnNum = .GetCellFromTag(Nothing, "순번")
            sCellKijun = .GetCellFromTag(Nothing, "기준")

            i = sCellKijun.Row.Index            ' 삽입 Row의 Index

            For myCnt = 1 To Rcnt
                ' Every insert uses the same index i, which pushes the "기준" row and the rows added
                ' earlier down by one. All new rows therefore stay above the anchor, and row i is
                ' always the newest one.
                .Rows.Add(i, 1)  '행삽입
                AddSpanCells(Spr.Sheets(nSheet), i, 2, 1, 3)
                AddSpanCells(Spr.Sheets(nSheet), i, 5, 1, 2)
                AddSpanCells(Spr.Sheets(nSheet), i, 9, 1, 12)
                .Cells(i, 0).HorizontalAlignment = CellHorizontalAlignment.Center  '순번
                .Cells(i, 1).HorizontalAlignment = CellHorizontalAlignment.Center  '수재번호
                .Cells(i, 2).HorizontalAlignment = CellHorizontalAlignment.Center  '수재번호
                .Cells(i, 21).HorizontalAlignment = CellHorizontalAlignment.Center  '조정사유
                .Cells(i, 4).HorizontalAlignment = CellHorizontalAlignment.Right  '진요양일수
                .Cells(i, 5).HorizontalAlignment = CellHorizontalAlignment.Right  '조정일수

                .Cells(i, 1).CellType = CellText '수진자명
                .Cells(i, OpColumn.사유).CellType = CellMultiLine '사유

                ' CellMultiLine is one shared cell-type object, so these settings reach every cell
                ' already given that type, not only row i.
                CellMultiLine.MaxLength = 1000
                CellMultiLine.Multiline = True
                CellMultiLine.WordWrap = True

                .Cells(i, OpColumn.첨부서류).CellType = CmbChumbu '첨부서류
                .Cells(i, 22).CellType = CellText ' 비지정


                '첨부서류
                Dim buff(4) As String
                buff(0) = "1" : buff(1) = "2" : buff(2) = "3"
                buff(3) = "4" : buff(4) = "5"

                ' CmbChumbu is also shared, so the five choices apply to every attachment cell
                ' that uses it.
                CmbChumbu.Items = buff
            Next

            ' i is now the anchor's new index. With the header at 5, the anchor at 10 and Rcnt 3,
            ' the anchor moves to 13 and rows 7 to 12 get borders.
            i = i + Rcnt

            ' The loop starts two rows below the header, which is where the data begins, and it
            ' restyles old rows as well as new ones over columns 0 to 23.
            For r As Integer = (sCellTurnNum.Row.Index + 2) To i - 1
                For c As Integer = 0 To 23
                    BorderSet(Spr.Sheets(nSheet), r, c, r, c, _
                       New ComplexBorderSide(CType(6, ComplexBorderSideStyle)), False, _
                       False, True, True)
                Next
                ' Adds a separate border side to the first column of every data row.
                BorderSet(Spr.Sheets(nSheet), r, 0, r, 0, _
                    New ComplexBorderSide(CType(6, ComplexBorderSideStyle)), _
                    True, False, False, False)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Same insertion and border pass as RowAdd, but with the sheet 1 column layout: the wide
    ''' merged span starts at column 11 and the attachment combo sits in column 25.
    ''' </summary>
    Private Sub RowAddResimsa(Rcnt As Integer) '행추가
        Dim i As Integer = 0
        Dim myCnt As Integer

        With Spr.Sheets(nSheet)
            sCellTurnNum = .GetCellFromTag(Nothing, "순번")
            sCellKijun = .GetCellFromTag(Nothing, "기준")

            i = sCellKijun.Row.Index            ' 삽입 Row의 Index

            For myCnt = 1 To Rcnt
                .Rows.Add(i, 1)  '행삽입
                AddSpanCells(Spr.Sheets(nSheet), i, 2, 1, 3)
                AddSpanCells(Spr.Sheets(nSheet), i, 5, 1, 2)
                AddSpanCells(Spr.Sheets(nSheet), i, 11, 1, 14)
                .Cells(i, 0).HorizontalAlignment = CellHorizontalAlignment.Center  '순번
                .Cells(i, 1).HorizontalAlignment = CellHorizontalAlignment.Center  '수재번호
                .Cells(i, 2).HorizontalAlignment = CellHorizontalAlignment.Left  '수재번호
                .Cells(i, 5).HorizontalAlignment = CellHorizontalAlignment.Center  '요양기관번호
                .Cells(i, 7).HorizontalAlignment = CellHorizontalAlignment.Right  '건수
                .Cells(i, 8).HorizontalAlignment = CellHorizontalAlignment.Right  '금액
                .Cells(i, 9).HorizontalAlignment = CellHorizontalAlignment.Center  '전개
                .Cells(i, 10).HorizontalAlignment = CellHorizontalAlignment.Center  '후개
                .Cells(i, 11).HorizontalAlignment = CellHorizontalAlignment.Left  '진료내역
                .Cells(i, 25).HorizontalAlignment = CellHorizontalAlignment.Center  '조정사유

                .Cells(i, 1).CellType = CellText '수진자명
                .Cells(i, 11).CellType = CellMultiLine '사유

                CellMultiLine.MaxLength = 1000
                CellMultiLine.Multiline = True
                CellMultiLine.WordWrap = True

                .Cells(i, 25).CellType = CmbChumbu '첨부서류
                '첨부서류
                Dim buff(4) As String
                buff(0) = "1" : buff(1) = "2" : buff(2) = "3"
                buff(3) = "4" : buff(4) = "5"

                CmbChumbu.Items = buff
            Next

            i = i + Rcnt

            For r As Integer = (sCellTurnNum.Row.Index + 2) To i - 1
                For c As Integer = 0 To 23
                    BorderSet(Spr.Sheets(nSheet), r, c, r, c, _
                       New ComplexBorderSide(CType(6, ComplexBorderSideStyle)), False, _
                       False, True, True)
                Next
                BorderSet(Spr.Sheets(nSheet), r, 0, r, 0, _
                    New ComplexBorderSide(CType(6, ComplexBorderSideStyle)), _
                    True, False, False, False)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Data 영역 Clear
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DataRowClear() '영역Clear

        ' The resimsa layout has no header cell fields or "기준" row to resize, so it is cleared by
        ' tags and named rows instead.
        If Trim(sTbl) = "resimsa" Then
            DataRowClearResimsa()
            Exit Sub
        End If

        Dim i As Integer
        Dim TotGab As Integer
        With Spr.Sheets(nSheet)
            sCellTurnNum = .GetCellFromTag(Nothing, "순번")
            sCellKijun = .GetCellFromTag(Nothing, "기준")
            ' These cell fields must already be set to cells on this sheet, because their row and
            ' column indexes are read with no null check.
            .Cells(sCellJinPart.Row.Index, sCellJinPart.Column.Index).Value = ""    '진료과목 
            .Cells(sCellJupNum.Row.Index, sCellJupNum.Column.Index).Value = ""      '접수번호
            .Cells(sCellMcNum.Row.Index, sCellMcNum.Column.Index).Value = ""        '묶음번호
            .Cells(sCellSChasu.Row.Index, sCellSChasu.Column.Index).Value = ""      '심사차수
            .Cells(sCellTYmd.Row.Index, sCellTYmd.Column.Index).Value = ""          '통보일자
            .Cells(sCellGunsuTotal.Row.Index, sCellGunsuTotal.Column.Index).Value = ""      '건수총계 
            .Cells(sCellBiyongTotal.Row.Index, sCellBiyongTotal.Column.Index).Value = ""    '비용총계 


            ' Only the "op" table has the two review check boxes, and they are reset by storing
            ' False in them.
            If sTbl = "op" Then
                .Cells(sCellDansunSimsa.Row.Index, sCellDansunSimsa.Column.Index).Value = False    '단순심사 
                .Cells(sCellMedicalSimsa.Row.Index, sCellMedicalSimsa.Column.Index).Value = False    '의학심사 
            End If

            ' The date cells are reset to today, split into year, month and day text, instead of
            ' being blanked.
            .Cells(sCellYY.Row.Index, sCellYY.Column.Index).Value = Format(Date.Now, "yyyy")
            .Cells(sCellMM.Row.Index, sCellMM.Column.Index).Value = Format(Date.Now, "MM")
            .Cells(sCellDD.Row.Index, sCellDD.Column.Index).Value = Format(Date.Now, "dd")

            Dim strMaxNum As String = "" : OpMaxNum(strMaxNum)  'Max num 설정

            ' Counts the current data rows. With the header at 5 and "기준" at 15, rows 7 to 14 give
            ' 8.
            TotGab = sCellKijun.Row.Index - sCellTurnNum.Row.Index - 2   '순번 헤더와 Total 행과의 차이
            ' With no data rows there is nothing to clear, so the method returns without resizing
            ' or adding rows.
            If TotGab = 0 Then Exit Sub
            If TotGab <> KibonRows Then   '행 수가 다르면  KibonRows = 기본행
                ' Removes the whole data block, then rebuilds exactly KibonRows rows. RowAdd also
                ' resets sCellKijun, which sets the loop bound below.
                Spr.Sheets(nSheet).Rows.Remove(sCellKijun.Row.Index - TotGab, TotGab)  ' Data 부분 Row Remove
                RowAdd(KibonRows)                                                      ' Data 부분 Row 추가
            End If

            For i = sCellTurnNum.Row.Index + 2 To sCellKijun.Row.Index - 1
                ' Clears columns 0 to 22 of the row with the data-only flag set, so the cell types
                ' and spans from RowAdd stay in place. The row height is then reset.
                .ClearRange(i, 0, 1, 23, True)                                '두번째줄부터 ***합계전까지 클리어
                .Rows(i).Height = 20
            Next
        End With
    End Sub

    ''' <summary>
    ''' Blanks the values in the resimsa form's header, detail rows and footer, but keeps the rows
    ''' it finds and does not add or remove any.
    ''' </summary>
    Private Sub DataRowClearResimsa() '영역Clear
        Dim sp As SheetView = Spr.Sheets(nSheet)
        With sp
            setValueFromCellTag(sp, "사업자", "")
            setValueFromCellTag(sp, "명칭", "")
            setValueFromCellTag(sp, "기호", "")
            setValueFromCellTag(sp, "신청인", "")
            setValueFromCellTag(sp, "전화번호", "")
            setValueFromCellTag(sp, "주소", "")
            setValueFromCellTag(sp, "문서번호", "")
            setValueFromCellTag(sp, "진료분야", "")
            setValueFromCellTag(sp, "접수번호", "")
            setValueFromCellTag(sp, "묶음번호", "")
            setValueFromCellTag(sp, "심사차수", "")
            setValueFromCellTag(sp, "통보일자", "")
            setValueFromCellTag(sp, "단순심사", False)
            setValueFromCellTag(sp, "의학적심사", False)

            Dim intTop As Integer = .Rows("내역위").Index
            Dim intBottom As Integer = .Rows("내역아래").Index

            ' Both named boundary rows are excluded. Only the rows strictly between them are
            ' cleared, each column being found through its tag with CellX.
            For i As Integer = (intTop + 1) To (intBottom - 1)
                CellX(sp, i, "순번").Value = ""
                CellX(sp, i, "명세서일련번호").Value = ""
                CellX(sp, i, "수진자명").Value = ""
                CellX(sp, i, "진료구분").Value = ""
                CellX(sp, i, "I항").Value = ""
                CellX(sp, i, "II항").Value = ""
                CellX(sp, i, "줄번호").Value = ""
                CellX(sp, i, "조정사유").Value = ""
                CellX(sp, i, "사유").Value = ""
                CellX(sp, i, "첨부서류").Value = ""
            Next

            ' Here the footer date parts are blanked rather than set to today.
            setValueFromCellTag(sp, "건수", "")
            setValueFromCellTag(sp, "총액", "")
            setValueFromCellTag(sp, "년", "")
            setValueFromCellTag(sp, "월", "")
            setValueFromCellTag(sp, "일", "")
            setValueFromCellTag(sp, "신청인", "")
            setValueFromCellTag(sp, "전화번호", "")
            setValueFromCellTag(sp, "주소", "")

        End With
    End Sub
#End Region

    ''' <summary>
    ''' Sets the objection count to the number of stored records for request number Num, then sums
    ''' one amount per record from the grid into the cost total.
    ''' </summary>
    Private Sub Gaesan(Num As String)
        Dim strSql As String = ""
        Dim Ds As DataTable
        If sTbl = "op" Then
            strSql &= " SELECT * FROM op "
        Else
            strSql &= " SELECT * FROM resimsa"
        End If

        ' A null Num becomes an empty string, and the value is escaped before it goes into the
        ' quoted literal.
        strSql &= " WHERE op_num = '" & MySqlHelper.EscapeString(If(Num, "")) & "'  "
        strSql &= " ORDER BY op_milyun ASC, op_julnum ASC "

        ' The ORDER BY makes the record order follow op_milyun and then op_julnum. This order
        ' matters because the loop pairs records with grid rows by position.
        Ds = My_SELECT(myCon, strSql, WSREC.DBDir)
        '-----------------------------------------------
        Dim r As Integer
        Dim HangNumber, BefKijun As Double
        Dim Gun1, Gun2, SumJung1 As Double
        Dim Spread As FarPoint.Win.Spread.SheetView

        Spread = Spr.Sheets(nSheet)

        sCellGunsuTotal = Spread.GetCellFromTag(Nothing, "이의신청건수총계")
        Spread.Cells(sCellGunsuTotal.Row.Index, sCellGunsuTotal.Column.Index).Value = Ds.Rows.Count
        sCellBiyongTotal = Spread.GetCellFromTag(Nothing, "이의신청비용총계")
        sCellHang1 = Spread.GetCellFromTag(Nothing, "1항")
        sCellHang2 = Spread.GetCellFromTag(Nothing, "2항")

        ' Record r is paired with the grid row r+1 below the "1항" and "2항" tag cells. The loop
        ' reads amounts from the grid, not from the DataTable, so the table only decides how many
        ' rows are read.
        For r = 0 To Ds.Rows.Count - 1
            ' If the loop stops early, the total covers only the rows read so far.
            If SearchCancel = True Then Exit For
            HangNumber = sCellHang1.Row.Index + r + 1
            BefKijun = sCellHang2.Row.Index + r + 1
            '변경된 고시항에 의한 현 건의 이의신청
            Gun1 = 0 : Gun2 = 0
            ' The 1항 amount is used when present, otherwise the 2항 amount, never both. A cell that
            ' is not empty must hold numeric text, or CDbl will throw.
            If Spread.Cells(CInt(HangNumber), sCellHang1.Column.Index).Value <> "" Then
                Gun1 = CDbl(Spread.Cells(CInt(HangNumber), sCellHang1.Column.Index).Value)
            ElseIf Spread.Cells(CInt(BefKijun), sCellHang2.Column.Index).Value <> "" Then
                Gun2 = CDbl(Spread.Cells(CInt(BefKijun), sCellHang2.Column.Index).Value)
            End If
            SumJung1 = SumJung1 + Gun1 + Gun2
        Next
        ' The amount is written with thousands separators, so 1234567 becomes "1,234,567". Because
        ' the pattern uses only "#", a sum of zero is written as an empty string.
        Spread.Cells(sCellBiyongTotal.Row.Index, sCellBiyongTotal.Column.Index).Value = Format(SumJung1, "###,###,###,###")
        Spread = Nothing
    End Sub
End Class
