Imports System.Data
Imports System.Windows.Forms
Imports cspModCommon.modCommon

Namespace cspControls

    ''' <summary>
    ''' 차트번호 입력칸. GiListSearch_Base 로 청구 명세서(gi 표)의 환자 목록을 읽어 차트번호·이름 자동완성을 걸고,
    ''' GetChart 는 입력한 차트번호(8자리) 또는 이름에 맞는 환자의 차트번호를 돌려준다.
    ''' </summary>
    Public Class txtChartH
        Inherits TextBox

        Private giList As DataTable

        Public Sub New()
            AutoCompleteMode = AutoCompleteMode.SuggestAppend
            AutoCompleteSource = AutoCompleteSource.CustomSource
        End Sub

        ''' <summary>청구 DB 의 gi 표에서 해당 월·입원외래·유형의 환자(차트, 이름)를 읽는다.</summary>
        Public Sub GiListSearch_Base(dbName As String, giTable As String, ym As String, weibgu As String, yuhyung As String)
            Dim sql As String = " SELECT gi_chart, MAX(gi_suname) AS gi_suname FROM " & giTable &
                                " WHERE gi_ym = @ym AND gi_weibgu = @weibgu "
            If Trim(yuhyung) <> "" Then sql &= " AND gi_yuhyung = @yuhyung "
            sql &= " GROUP BY gi_chart ORDER BY gi_chart "
            giList = My_SELECT(myCon, sql, dbName, New With {.ym = Trim(ym), .weibgu = Trim(weibgu), .yuhyung = Trim(yuhyung)})

            Dim src As New AutoCompleteStringCollection
            For Each dr As DataRow In giList.Rows
                src.Add(Trim(dr("gi_chart") & "") & " " & Trim(dr("gi_suname") & ""))
            Next
            AutoCompleteCustomSource = src
        End Sub

        ''' <summary>입력한 차트번호 (숫자는 8자리로 채움), 이름이면 목록에서 찾은 차트번호, 비었으면 "".</summary>
        Public ReadOnly Property GetChart As String
            Get
                Dim t As String = Trim(Text)
                If t = "" Then Return ""
                Dim first As String = t.Split(" "c)(0)
                If IsNumeric(first) AndAlso first.Length <= 8 Then Return Format(Val(first), "00000000")
                If giList IsNot Nothing Then
                    For Each dr As DataRow In giList.Rows
                        If Trim(dr("gi_suname") & "") = t Then Return Trim(dr("gi_chart") & "")
                    Next
                End If
                Return first
            End Get
        End Property
    End Class

End Namespace
