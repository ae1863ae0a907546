Imports cspModCommon.modCommon

Partial Public Class frmSkAdd
    ''' <summary>
    ''' Looks the diagnosis code up in the diagnosis master (skTbl: sk / hsk) and fills line Row of
    ''' sprSKAdd: name, site (Part), subject (the one given, else the room's subject, else the
    ''' master's), start date (first visit day), room. spreadInsertRow fills the licence with that
    ''' of the first diagnosis. Tells the user and returns False for an unknown code.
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
