Imports FarPoint.Win.Spread

Namespace cspModComSpread

    ''' <summary>
    ''' Grid printing: two header lines, orientation, margins, row headers and grid lines, fit to
    ''' one page width.
    ''' </summary>
    Public Class clsSpreadPrint
        ''' <summary>Font of the header title (print header font tag).</summary>
        Public Shared ReadOnly TitleFont As String = "/fn""돋움""/fz""16""/fb1"
        ''' <summary>Font of the second header line.</summary>
        Public Shared ReadOnly HeaderFont As String = "/fn""돋움""/fz""9""/fb0"

        ''' <summary>
        ''' Prints the sheet. Margins (1/100 inch) of 0 use the default; fitWidth fits the columns
        ''' to one page width.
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
