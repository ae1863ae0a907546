' 공통 레코드: 처방(gd), 결과(ch), 검사 세부결과(la) 한 행을 구조체로 읽는 함수와 합계 행 출력.
Imports FarPoint.Win.Spread

Namespace cspModComRecord
    Public Module modComRecord
        ''' <summary>약품 코드 작업 변수 (수탁 심사 출력에서 행마다 바뀐다)</summary>
        Public YCODE As String = ""

        ''' <summary>처방 (gd 테이블) 한 행</summary>
        Public Structure gdRecord
            Public Auto As Double
            Public jrAuto As Double
            Public Saup As String
            Public Weibgu As String
            Public Chart As String
            Public Yuhyung As String
            Public Ymd As String
            Public Gubun As String
            Public sebuGubun As String
            Public Jinchal As String
            Public Sex As String
            Public Nai As String
            Public Chamgo As String
        End Structure

        ''' <summary>처방별 결과 (ch 테이블) 한 행</summary>
        Public Structure chRecord
            Public Auto As Double
            Public jrAuto As Double
            Public jyAuto As Double
            Public Dup1 As Integer
            Public ysCode As String
            Public Myung As String
            Public subCode As String
            Public subMyung As String
            Public mCodeGubun As String
            Public Ilto As Double
            Public Haesu As Integer
            Public Chongto As Double
            Public Gumymd As String
            Public Chk As String
            Public SaveChk As String
            Public sutakChk As String
            Public Values As String
            Public Jungsang As String
            Public Chamgo As String
            Public Username As String
        End Structure

        ''' <summary>검사 세부결과 (la 테이블) 한 행</summary>
        Public Structure laRecord
            Public subCode As String
            Public subMyung As String
            Public sampleType As String
            Public Beginymd As String
            Public Values As String
            Public Danwi As String
            Public Jungsang As String
            Public abNormal As String
            Public Chk As String
            Public Username As String
            Public Etc3 As String
        End Structure

        ' 열이 없거나 NULL이면 "" (숫자 열은 Val로 0)
        Private Function rowText(dR As DataRow, col As String) As String
            If Not dR.Table.Columns.Contains(col) OrElse IsDBNull(dR(col)) Then Return ""
            Return Trim(dR(col).ToString())
        End Function

        Public Function gdReadFromRs(dR As DataRow) As gdRecord
            Dim r As gdRecord
            r.Auto = Val(rowText(dR, "gd_auto"))
            r.jrAuto = Val(rowText(dR, "gd_jrauto"))
            r.Saup = rowText(dR, "gd_saup")
            r.Weibgu = rowText(dR, "gd_weibgu")
            r.Chart = rowText(dR, "gd_chart")
            r.Yuhyung = rowText(dR, "gd_yuhyung")
            r.Ymd = rowText(dR, "gd_ymd")
            r.Gubun = rowText(dR, "gd_gubun")
            r.sebuGubun = rowText(dR, "gd_sebugubun")
            r.Jinchal = rowText(dR, "gd_jinchal")
            r.Sex = rowText(dR, "gd_sex")
            r.Nai = rowText(dR, "gd_nai")
            r.Chamgo = rowText(dR, "gd_chamgo")
            Return r
        End Function

        Public Function chReadFromRs(dR As DataRow) As chRecord
            Dim r As chRecord
            r.Auto = Val(rowText(dR, "ch_auto"))
            r.jrAuto = Val(rowText(dR, "ch_jrauto"))
            r.jyAuto = Val(rowText(dR, "ch_jyauto"))
            r.Dup1 = CInt(Val(rowText(dR, "ch_dup1")))
            r.ysCode = rowText(dR, "ch_yscode")
            r.Myung = rowText(dR, "ch_myung")
            r.subCode = rowText(dR, "ch_subcode")
            r.subMyung = rowText(dR, "ch_submyung")
            r.mCodeGubun = rowText(dR, "ch_mcodegubun")
            r.Ilto = Val(rowText(dR, "ch_ilto"))
            r.Haesu = CInt(Val(rowText(dR, "ch_haesu")))
            r.Chongto = Val(rowText(dR, "ch_chongto"))
            r.Gumymd = rowText(dR, "ch_gumymd")
            r.Chk = rowText(dR, "ch_chk")
            r.SaveChk = rowText(dR, "ch_savechk")
            r.sutakChk = rowText(dR, "ch_sutakchk")
            r.Values = rowText(dR, "ch_values")
            r.Jungsang = rowText(dR, "ch_jungsang")
            r.Chamgo = rowText(dR, "ch_chamgo")
            r.Username = rowText(dR, "ch_username")
            Return r
        End Function

        Public Function laReadFromRs(dR As DataRow) As laRecord
            Dim r As laRecord
            r.subCode = rowText(dR, "la_subcode")
            r.subMyung = rowText(dR, "la_submyung")
            r.sampleType = rowText(dR, "la_sampletype")
            r.Beginymd = rowText(dR, "la_beginymd")
            r.Values = rowText(dR, "la_values")
            r.Danwi = rowText(dR, "la_danwi")
            r.Jungsang = rowText(dR, "la_jungsang")
            r.abNormal = rowText(dR, "la_abnormal")
            r.Chk = rowText(dR, "la_chk")
            r.Username = rowText(dR, "la_username")
            r.Etc3 = rowText(dR, "la_etc3")
            Return r
        End Function

        ''' <summary>
        ''' 합계 행 하나를 쓴다: 제목은 약품명 칸(7), 투여량 합은 8, 금액 합은 9번 칸.
        ''' 단계(1 제약회사, 2 심사차수, 3 총합)마다 바탕색이 다르다. 행이 모자라면 늘린다.
        ''' </summary>
        Public Sub ST_Tot(Sv As SheetView, iRow As Integer, Level As Integer, Title As String, Ilto As Single, Kumak As Double)
            If Sv.RowCount <= iRow Then Sv.RowCount = iRow + 1
            Sv.Cells(iRow, 7).Value = Title
            Sv.Cells(iRow, 8).Value = Format(Ilto, "#,##0.00")
            Sv.Cells(iRow, 9).Value = Format(Kumak, "#,##0")
            Sv.Cells(iRow, 0, iRow, Sv.ColumnCount - 1).BackColor = Choose(Level, Color.LightYellow, Color.LightCyan, Color.LightPink)
        End Sub
    End Module
End Namespace
