Imports System.Drawing
Imports System.Drawing.Printing

Namespace cspDrawPrint

    ''' <summary>
    ''' 인쇄 페이지(PrintDocument 의 PrintPage)에 용지 mm 좌표로 선, 칸, 글자를 그린다.
    ''' Set_Position 으로 용지 크기(mm)를 정하면 이후 좌표는 모두 그 용지 기준이다.
    ''' </summary>
    Public Class clsDrawPrint
        Private g As Graphics
        Private scaleX, scaleY As Single      ' mm 한 칸이 페이지 단위(1/100 inch)로 몇인지
        Private offX, offY As Single          ' 용지 원점 보정 (mm)
        Private curFont As New Font("돋움", 9, FontStyle.Regular, GraphicsUnit.Point)

        ''' <summary>용지 폭·높이(mm, 세로형 210 x 297)와 원점 보정(mm)을 페이지에 맞춘다.</summary>
        Public Sub Set_Position(e As PrintPageEventArgs, paperWidth As Single, paperHeight As Single, marginX As Single, marginY As Single)
            g = e.Graphics
            g.PageUnit = GraphicsUnit.Display
            scaleX = e.PageBounds.Width / paperWidth
            scaleY = e.PageBounds.Height / paperHeight
            offX = marginX
            offY = marginY
        End Sub

        Private Function PX(mm As Single) As Single
            Return (mm + offX) * scaleX
        End Function

        Private Function PY(mm As Single) As Single
            Return (mm + offY) * scaleY
        End Function

        ''' <summary>이후 글자에 쓸 글꼴.</summary>
        Public Sub Font(name As String, size As Single, style As FontStyle, unit As GraphicsUnit,
                        Optional charSet As Byte = 1, Optional vertical As Boolean = False)
            curFont = New Font(name, size, style, unit, charSet, vertical)
        End Sub

        ''' <summary>두 점이 가로나 세로로 같으면 선, 아니면 네모를 그린다 (x1, y1, x2, y2).</summary>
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
        ''' 칸(위, 아래, 왼쪽, 오른쪽 mm) 안에 글자를 정렬("L", "C", "R")하여 쓴다.
        ''' padX/padY 는 칸 안쪽 여백(mm), cellFont 가 Nothing 이면 Font 로 정한 글꼴,
        ''' border 가 0 이상이면 칸 테두리를 lineWidth(mm) 굵기로 긋고, wordWrap 이면 칸 폭에서 줄을 바꾼다.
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
                If Not wordWrap Then sf.FormatFlags = StringFormatFlags.NoWrap
                g.DrawString(If(text, ""), If(cellFont, curFont), Brushes.Black, rc, sf)
            End Using
            If border >= 0 Then myDrawBox(left, top, right, bottom, lineWidth)
        End Sub
    End Class

End Namespace
