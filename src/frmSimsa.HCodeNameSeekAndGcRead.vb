' Turns numeric section codes into padded Korean header labels, and appends reference-note rows
' for the current chart to the frmDetail2 spreadsheet. Labels come from hCodeNameSeek, or from the
' shorter table in hCodeNameSeekH when tHanbang is set. Several labels depend on shared gData and
' deR state. gcRead takes its filter values from the same state, queries through My_SELECT, writes
' a header row and then one row per record. For certain rows it calls HanbangHyulCodeSeek to turn
' slash-separated codes into names, and SqlEsc escapes every quoted string value placed into these
' queries.
Imports cspModCommon.modCommon
Imports FarPoint.Win.Spread.CellType
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports braneTec.modChunggu
Imports braneTec.modChunggu.modMain
Imports cspModComSpread.modSpread
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports MySql.Data.MySqlClient

Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns "" for Nothing so callers can concatenate straight into SQL. Otherwise
    ''' MySqlHelper.EscapeString escapes quotes and backslashes so the value stays inside its
    ''' single-quoted literal.
    ''' </summary>
    Private Shared Function SqlEsc(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Maps a section code to a fixed-width label; the code is trimmed, so " 05" matches "05", and
    ''' any unlisted code yields "". With tHanbang True the whole lookup goes to hCodeNameSeekH.
    ''' Codes 11, 14, 15, 16 and 19 take their label from gData.Yuhyung or deR.dbGubun, so one code
    ''' can print differently from case to case.
    ''' </summary>
    Private Function hCodeNameSeek(ByVal hCode As String, Optional ByVal mCode As String = "00", Optional ByVal tHanbang As Boolean = False)
        Dim hName As String = ""
        If tHanbang = True Then
            hCodeNameSeek = hCodeNameSeekH(hCode, mCode)
            Exit Function
        End If
        Select Case Trim(hCode)
            Case "01"
                hName = "      01.   진     찰     료"
            Case "02"
                hName = "      02.   입     원     료"
            Case "03"
                hName = "      03.   투 약 및 처 방 전 료"
            Case "04"
                hName = "      04.   주     사     료"
            Case "05"
                hName = "      05.   마     취     료"
            Case "06"
                hName = "      06.   이  학  요  법  료"
            Case "07"
                hName = "      07.   정  신  요  법  료"
            Case "08"
                hName = "      08.   처 치 및 수 술  료"
            Case "09"
                hName = "      09.   검    사     료"
            Case "10"
                hName = "      10.   방  사  선   료"
            Case "11"
                If gData.Yuhyung = "07" Then
                    hName = "      11 .  기          타"
                Else
                    hName = "      S .   특수장비(C T)"
                End If
            Case "12"
                hName = "      S.   특수장비(MRI,PET)"
            Case "13"
                ' mCode goes through Val, so "02" and "2" both select B. The default "00" gives 0,
                ' matches none of the four, and leaves the label empty.
                If Val(mCode) = "1" Then
                    hName = "      A. 100/50 본인부담"
                ElseIf Val(mCode) = "2" Then
                    hName = "      B. 100/80 본인부담"
                ElseIf Val(mCode) = "3" Then
                    hName = "      D. 100/30 본인부담"
                ElseIf Val(mCode) = "4" Then
                    hName = "      E. 100/90 본인부담"
                End If
            Case "14"
                ' dbGubun is upper-cased, so "l" and "L" both give 장기요양. D and O share one label,
                ' and any other value falls to 정액수가.
                Select Case UCase(deR.dbGubun)
                    Case "L" : hName = "      L.      장기요양"
                    Case "W" : hName = "      L.      호스피스"
                    Case "D", "O" : hName = "      L.      포괄수가"
                    Case Else
                        hName = "      L.     정액수가"
                End Select
            Case "15"
                If Trim(gData.Yuhyung) = "08" Then
                    hName = "      T.      기타"
                Else
                    hName = "      T.      특수재료"
                End If
            Case "16"
                If gData.Yuhyung = "07" Then
                    hName = "      12.     식     대"
                Else
                    hName = "      U.      100/100 본인부담"
                End If
            Case "17"
                hName = "      V.      100/100"
            Case "18"
                hName = "      W.     비 급 여"
            Case "19"
                If UCase(deR.dbGubun) = "T" Then
                    hName = "      Z.     혈액투석정액"
                Else
                    hName = "      X.     정신과정액"
                End If
        End Select
        hCodeNameSeek = hName

    End Function
    ''' <summary>
    ''' Codes 03 to 07 carry different labels here than in the main table. Codes 14 and 16 ignore
    ''' dbGubun and Yuhyung, while code 13 follows the same mCode rule as hCodeNameSeek.
    ''' </summary>
    Private Function hCodeNameSeekH(ByVal hCode As String, Optional ByVal mCode As String = "00")
        Dim hName As String = ""
        Select Case Trim(hCode)
            Case "01" : hName = "      01.   진     찰     료"
            Case "02" : hName = "      02.   입     원     료"
            Case "03" : hName = "      03.   투     약     료"
            Case "04" : hName = "      04.   시 술 및 처 치 료"
            Case "05" : hName = "      05.   검     사     료"
            Case "06" : hName = "      06.   한 방 물 리 치 료"
            Case "07" : hName = "      07.   한  방  요  법  료"
            Case "13"
                If Val(mCode) = "1" Then
                    hName = "      A. 100/50 본인부담"
                ElseIf Val(mCode) = "2" Then
                    hName = "      B. 100/80 본인부담"
                ElseIf Val(mCode) = "3" Then
                    hName = "      D. 100/30 본인부담"
                ElseIf Val(mCode) = "4" Then
                    hName = "      E. 100/90 본인부담"
                End If
            Case "14" : hName = "      L.   정  액  수  가"
            Case "16" : hName = "      U.   100/100 본인부담"
        End Select
        Return hName

    End Function
    Private Sub gcRead()
        Dim sSql As String
        Dim dt As DataTable
        Dim row As Integer
        Dim gubun As String
        Dim spgubun As String
        Dim Spcode As String
        Dim Chamgo As String
        Dim gndup As String
        Dim chojae As String
        Dim dup As Long

        ' The correlated subquery fetches the br name whose code is '07' followed by the spcode,
        ' e.g. spcode "AB12" looks up br_code "07AB12". No match leaves spmyung NULL, which the
        ' loop turns into "".
        sSql = " SELECT gc_dup, gc_spgubun, gc_spcode, (SELECT br_myung FROM " & WSREC.DBDir & ".br WHERE br_code = CONCAT('07', gc_spcode)) as spmyung, gc_gndup, gc_chamgo, gc_etc1 "
        sSql = sSql & vbCrLf & " FROM gc" & deR.dbGFile & " "
        sSql = sSql & vbCrLf & " WHERE gc_saup = '" & SqlEsc(deR.dbSaup) & "' "
        sSql = sSql & vbCrLf & " AND gc_weibgu = '" & SqlEsc(deR.dbWeibgu) & "' "
        sSql = sSql & vbCrLf & " AND gc_chart = '" & SqlEsc(gData.Chart) & "' "
        sSql = sSql & vbCrLf & " AND gc_yuhyung = '" & SqlEsc(gData.Yuhyung) & "' "
        sSql = sSql & vbCrLf & " AND gc_ackgubun = '" & SqlEsc(gData.ackGubun) & "' "
        ' giDup is concatenated unquoted as a number, unlike the string filters around it.
        sSql = sSql & vbCrLf & " AND gc_gidup = " & gData.giDup & "  "
        ' The week filter is added only when dbWeibgu is "2".
        If deR.dbWeibgu = "2" Then
            sSql = sSql & vbCrLf & " AND gc_week = '" & SqlEsc(deR.dbWeek) & "' "
        End If
        ' This ordering fixes the order of rows on the sheet, grouping them by spgubun first.
        sSql = sSql & vbCrLf & " ORDER BY gc_spgubun ASC, gc_etc1 ASC, gc_gndup ASC, gc_etc2 ASC, gc_spcode ASC, gc_dup ASC "

        dt = My_SELECT(myCon, sSql, deR.dbGDbName)
        ' With no records, nothing is added to the sheet, not even the header row.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        row = 0

        ' Sheet 1 is used when deR.dbYuhyung is "08", otherwise sheet 0.
        With frmDetail2.sprYs.Sheets(If(deR.dbYuhyung = "08", 1, 0))

            ' New rows go after the last row holding data, so earlier content on the sheet is
            ' kept.
            row = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

            ' Leaves room for the header row, one row per record and one spare row. For example,
            ' last data row 9 with 3 records gives a start row of 10 and a RowCount of 15.
            .RowCount = row + 2 + dt.Rows.Count

            Dim imgCellType As New ImageCellType
            .Cells(row, 1).CellType = imgCellType
            .Cells(row, 2).Text = "   [ 참 고 사 항 ] "

            row = row + 1

            For Each gi As DataRow In dt.Rows
                ' Stopping mid-loop leaves the rows already written on the sheet.
                If StopDetail = True Then Exit Sub
                dup = gi("gc_dup")
                spgubun = Trim(gi("gc_spgubun") & "")
                Spcode = Trim(gi("gc_spcode") & "")

                ' Only when deR.dbYh is "H" and the spcode is JS011 is the note treated as
                ' slash-separated codes and translated through HanbangHyulCodeSeek.
                If deR.dbYh.ToUpper = "H" And Spcode.ToUpper = "JS011" Then
                    Chamgo = HanbangHyulCodeSeek(Trim(gi("gc_chamgo") & ""))
                Else
                    Chamgo = Trim(gi("gc_chamgo") & "")
                End If
                ' RSet right-aligns gndup in four characters, e.g. 7 becomes "   7", so the code
                ' text for spgubun 2 and 3 reads like "AB12    7".
                gndup = RSet(gi("gc_gndup"), 4)
                chojae = Trim(gi("gc_etc1") & "")
                Dim brMyung As String = Trim(gi("spmyung") & "")

                ' spgubun values other than 1 to 4 leave the code and name cells empty, but the
                ' remaining cells are still filled.
                If Trim(spgubun) = "1" Then
                    '항
                    .Cells(row, .Columns("코드").Index).Text = Spcode
                ElseIf Trim(spgubun) = "2" Then
                    '묶음
                    .Cells(row, .Columns("코드").Index).Text = Spcode & " " & gndup
                ElseIf Trim(spgubun) = "3" Then
                    '묶음
                    .Cells(row, .Columns("코드").Index).Text = Spcode & " " & gndup
                ElseIf Trim(spgubun) = "4" Then
                    '항
                    .Cells(row, .Columns("코드").Index).Text = Spcode
                End If

                .Cells(row, .Columns("코드").Index).Tag = "참고사항"
                If Trim(spgubun) = "1" Then
                    .Cells(row, .Columns("약품명").Index).Text = "{명세서}" & brMyung
                ElseIf Trim(spgubun) = "2" Then
                    .Cells(row, .Columns("약품명").Index).Text = "{진료내역}" & brMyung
                ElseIf Trim(spgubun) = "3" Then
                    .Cells(row, .Columns("약품명").Index).Text = "{처방내역줄번호}" & brMyung
                ElseIf Trim(spgubun) = "4" Then
                    .Cells(row, .Columns("약품명").Index).Text = "{처방내역}" & brMyung
                End If


                Dim celltype As TextCellType = New TextCellType
                celltype.WordWrap = True
                celltype.Multiline = True
                celltype.MaxLength = 9999
                ' The span covers 7 columns from column 3 on this row, giving the wrapped note
                ' text room. MaxLength 9999 lets long notes fit.
                .AddSpanCell(row, 3, 1, 7)
                .Cells(row, .Columns("예").Index).CellType = celltype
                .Cells(row, .Columns("예").Index).HorizontalAlignment = CellHorizontalAlignment.Left

                If Trim(spgubun) = "3" Or Trim(spgubun) = "4" Then
                    If Trim(chojae) = "" Then
                        .Cells(row, .Columns("예").Index).Text = Chamgo
                    Else
                        ' The first 8 characters of gc_etc1 and the rest are joined with a hyphen,
                        ' e.g. "1234567890" shows as "(교부번호: 12345678-90) " before the note.
                        .Cells(row, .Columns("예").Index).Text = "(교부번호: " & Mid(chojae, 1, 8) & "-" & Mid(chojae, 9) & ") " & Chamgo
                    End If
                Else
                    .Cells(row, .Columns("예").Index).Text = Chamgo
                End If
                ' This height is replaced by the later GetPreferredRowHeight call once all cells
                ' are filled; both add 10 percent.
                .Rows(row).Height = .Rows(row).GetPreferredHeight * 1.1
                .Cells(row, .Columns("항").Index).Text = dup
                .Cells(row, .Columns("수탁일자").Index).Text = Spcode
                .Cells(row, .Columns("수탁구분").Index).Text = spgubun
                .Cells(row, .Columns("확인코드").Index).Text = chojae
                ' The untranslated gc_chamgo is stored here, so the raw codes are kept even when
                ' the visible note shows names.
                .Cells(row, .Columns("준용코드").Index).Text = Trim(gi("gc_chamgo") & "")
                ' "GC" records which source produced the row.
                .Cells(row, .Columns("구분").Index).Text = "GC"

                .Rows(row).Height = .GetPreferredRowHeight(row) * 1.1

                row = row + 1
            Next
        End With
        dt = Nothing

    End Sub

    ''' <summary>
    ''' Each slash-separated part is looked up in hhy with its own query. Found parts become the
    ''' trimmed hy_myung, unknown parts stay as given, and empty input returns "".
    ''' </summary>
    Private Function HanbangHyulCodeSeek(ByVal Hyul As String) As String
        Dim dt As DataTable = Nothing
        Dim hyulParts() As String
        Dim sSql As String = ""
        Dim jName As String = ""
        HanbangHyulCodeSeek = ""
        If Hyul = "" Then Exit Function
        ReDim Preserve hyulParts(0)
        hyulParts = Split(Hyul, "/")

        For i As Integer = 0 To UBound(hyulParts)
            sSql = " SELECT hy_myung FROM hhy "
            sSql = sSql & " WHERE hy_code = '" & SqlEsc(hyulParts(i)) & "' "
            dt = My_SELECT(myCon, sSql, "")
            If dt.Rows.Count > 0 Then
                hyulParts(i) = Trim(dt.Rows(0)("hy_myung"))
            End If
            dt = Nothing
            ' Every part is prefixed with "/" and the leading slash is stripped afterward. For
            ' example, "A1/B2" with only A1 found as "X" yields "X/B2".
            jName = jName & "/" & hyulParts(i)
        Next
        jName = Mid(jName, 2)
        HanbangHyulCodeSeek = jName
    End Function

End Class
