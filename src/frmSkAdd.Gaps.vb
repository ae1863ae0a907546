Imports cspModCommon.modCommon

Partial Public Class frmSkAdd
    ''' <summary>
    ''' 상병코드를 상병 마스터(skTbl: sk / hsk)에서 찾아 sprSKAdd 의 Row 줄에 넣는다: 명칭, 부위(Part),
    ''' 과목(주어진 것, 없으면 진찰실 과목, 없으면 마스터 과목), 개시일(내원 첫날), 진찰실.
    ''' 면허는 spreadInsertRow 가 첫 상병의 면허로 채운다. 없는 코드면 알리고 False.
    ''' </summary>
    Private Function skInsert(ByVal skCode As String, ByVal Row As Integer, ByVal skKwamok As String, ByVal Part As String) As Boolean
        skCode = Replace(Trim(skCode), ".", "").ToUpper
        Dim dt As DataTable = My_SELECT(myCon, " SELECT sk_code, sk_kormyung, sk_kwamok FROM " & skTbl &
                                        " WHERE REPLACE(sk_code, '.', '') = @Code AND sk_ymd <= @Ymd ORDER BY sk_ymd DESC LIMIT 1 ", "",
                                        New With {.Code = skCode, .Ymd = Firstymd})
        If dt.Rows.Count = 0 Then
            Msg("등록되지 않은 상병코드입니다.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        Dim skR As New Skgogo
        skR.Initialize()
        skR.Code = skCode
        skR.Myung = Trim(dt.Rows(0)("sk_kormyung") & "")
        skR.Part = Part
        skR.Kwamok = If(Trim(skKwamok) <> "", skKwamok, If(Trim(Kwamok) <> "", Kwamok, Trim(dt.Rows(0)("sk_kwamok") & "")))
        skR.Gymd = Firstymd
        skR.Jinchal = Jinchal

        With sprSKAdd.Sheets(0)
            If Row >= .RowCount Then .RowCount = Row + 1
        End With
        spreadInsertRow(Row, skR)
        Return True
    End Function
End Class
