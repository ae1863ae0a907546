Imports System.Data
Imports System.Windows.Forms
Imports cspModCommon.modCommon

Namespace cspControls

    ''' <summary>
    ''' Chart number box. GiListSearch_Base reads the patients of the claim statements (gi table)
    ''' for chart number and name completion; GetChart returns the chart number typed (8 digits) or
    ''' that of the patient whose name was typed.
    ''' </summary>
    Public Class txtChartH
        Inherits TextBox

        Private giList As DataTable

        Public Sub New()
            AutoCompleteMode = AutoCompleteMode.SuggestAppend
            AutoCompleteSource = AutoCompleteSource.CustomSource
        End Sub

        ''' <summary>
        ''' Reads the patients (chart, name) of the gi table for the month, inpatient/outpatient and
        ''' type.
        ''' </summary>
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

        ''' <summary>
        ''' The chart number typed (digits padded to 8), the chart number found for a name, or ""
        ''' when blank.
        ''' </summary>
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
