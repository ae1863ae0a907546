Imports FarPoint.Win.Spread

Namespace cspModComSpread

    ''' <summary>그리드 인쇄: 머리말 두 줄, 용지 방향, 여백, 행 머리글·격자 표시, 한 쪽 폭 맞춤.</summary>
    Public Class clsSpreadPrint
        ''' <summary>머리말 제목 글꼴 (인쇄 머리말 글꼴 지시).</summary>
        Public Shared ReadOnly TitleFont As String = "/fn""돋움""/fz""16""/fb1"
        ''' <summary>머리말 둘째 줄 글꼴.</summary>
        Public Shared ReadOnly HeaderFont As String = "/fn""돋움""/fz""9""/fb0"

        ''' <summary>
        ''' 시트를 인쇄한다. 여백(1/100 inch)이 0 이면 기본 여백, fitWidth 면 열을 한 쪽 폭에 맞춘다.
        ''' </summary>
        Public Shared Sub SpreadPrint(spr As FpSpread, sheetIndex As Integer, header1 As String, header2 As String, landscape As Boolean,
                                      marginLeft As Integer, marginTop As Integer, showRowHeader As Boolean, showGrid As Boolean, fitWidth As Boolean)
            With spr.Sheets(sheetIndex).PrintInfo
                .Header = header1 & header2
                .Orientation = If(landscape, PrintOrientation.Landscape, PrintOrientation.Portrait)
                If marginLeft > 0 Then .Margin.Left = marginLeft
                If marginTop > 0 Then .Margin.Top = marginTop
                .ShowRowHeader = If(showRowHeader, PrintHeader.Show, PrintHeader.Hide)
                .ShowColumnHeader = PrintHeader.Show
                .ShowGrid = showGrid
                .UseSmartPrint = fitWidth
                .SmartPrintPagesWide = 1
                .SmartPrintPagesTall = If(fitWidth, 1000, 1)
            End With
            spr.SafePrint(spr, sheetIndex)
        End Sub
    End Class

End Namespace
