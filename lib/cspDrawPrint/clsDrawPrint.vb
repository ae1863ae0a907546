Imports System.Drawing
Imports System.Drawing.Printing

Namespace cspDrawPrint

    ''' <summary>
    ''' Draws lines, boxes and text on a print page (PrintDocument.PrintPage) in paper millimetres.
    ''' Once Set_Position sets the paper size (mm), all coordinates are on that paper.
    ''' </summary>
    Public Class clsDrawPrint
        Private g As Graphics
        Private scaleX, scaleY As Single      ' Points per mm
        Private offX, offY As Single          ' Paper origin offset (mm)
        Private curFont As New Font("돋움", 9, FontStyle.Regular, GraphicsUnit.Point)

        ''' <summary>
        ''' Fits paper width and height (mm, portrait 210 x 297) and origin offset (mm) to the page.
        ''' </summary>
        Public Sub Set_Position(e As PrintPageEventArgs, paperWidth As Single, paperHeight As Single, marginX As Single, marginY As Single)
            g = e.Graphics
            ' In points: Mono's printer graphics place text in points whatever the page unit (lines
            ' follow it), so text drawn in other units lands off its box and is clipped away.
            g.PageUnit = GraphicsUnit.Point
            scaleX = e.PageBounds.Width * 0.72F / paperWidth
            scaleY = e.PageBounds.Height * 0.72F / paperHeight
            offX = marginX
            offY = marginY
        End Sub

        Private Function PX(mm As Single) As Single
            Return (mm + offX) * scaleX
        End Function

        Private Function PY(mm As Single) As Single
            Return (mm + offY) * scaleY
        End Function

        ''' <summary>Font for the text that follows.</summary>
        Public Sub Font(name As String, size As Single, style As FontStyle, unit As GraphicsUnit,
                        Optional charSet As Byte = 1, Optional vertical As Boolean = False)
            curFont = New Font(name, size, style, unit, charSet, vertical)
        End Sub

        ''' <summary>
        ''' Draws a line when the two points share x or y, otherwise a box (x1, y1, x2, y2).
        ''' </summary>
        Public Sub myDrawBox(x1 As Single, y1 As Single, x2 As Single, y2 As Single, Optional lineWidth As Single = 0.45F)
            Using pen As New Pen(Color.Black, lineWidth * scaleX)
                If x1 = x2 OrElse y1 = y2 Then
                    g.DrawLine(pen, PX(x1), PY(y1), PX(x2), PY(y2))
                Else
                    g.DrawRectangle(pen, PX(Math.Min(x1, x2)), PY(Math.Min(y1, y2)), Math.Abs(x2 - x1) * scaleX, Math.Abs(y2 - y1) * scaleY)
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Writes text in a box (top, bottom, left, right in mm) aligned "L", "C" or "R". padX/padY
        ''' are the inner margins (mm); a Nothing cellFont uses the font set with Font; border 0 or
        ''' more draws the box border lineWidth (mm) thick; wordWrap wraps at the box width.
        ''' </summary>
        Public Sub myCelText_ForVB(text As String, top As Single, bottom As Single, left As Single, right As Single, align As String,
                                   Optional padX As Single = 0, Optional padY As Single = 0, Optional cellFont As Font = Nothing,
                                   Optional border As Integer = -1, Optional wordWrap As Boolean = False, Optional lineWidth As Single = 0.45F)
            Dim rc As New RectangleF(PX(left + padX), PY(top + padY), (right - left - padX * 2) * scaleX, (bottom - top - padY * 2) * scaleY)
            Using sf As New StringFormat()
                sf.LineAlignment = StringAlignment.Center
                Select Case UCase(Trim(align))
                    Case "C" : sf.Alignment = StringAlignment.Center
                    Case "R" : sf.Alignment = StringAlignment.Far
                    Case Else : sf.Alignment = StringAlignment.Near
                End Select
                ' Unclipped: the pages put text larger than its box (a 20 pt title in a 6 mm row).
                sf.FormatFlags = StringFormatFlags.NoClip Or If(wordWrap, 0, StringFormatFlags.NoWrap)
                g.DrawString(If(text, ""), If(cellFont, curFont), Brushes.Black, rc, sf)
            End Using
            If border >= 0 Then myDrawBox(left, top, right, bottom, lineWidth)
        End Sub
    End Class

End Namespace
