''' <summary>
''' Renders white-background guide images of a shape from its vertices. The pentagram and hexagram
''' styles draw star chords onto one 109×112 bitmap. The sequential style draws a labelled closed
''' outline, crops it around the labels and returns a 109×112 image and a 327×336 image. Any other
''' style gives Nothing.
''' </summary>
Public Class diagrams
    Public Enum style As Integer
        sequential
        pentagram
        hexagram
    End Enum

    Public Shared Function drawCurrent(ByVal pts As Point(), ByVal style As style, Optional ByVal lblPoints As Point() = Nothing) As Bitmap()
        Dim btmB As Bitmap
        Dim gB As Graphics
        If style = style.pentagram Then
            ' 266 / 2.443 and 273 / 2.443 round to 109 and 112, the same size as the small
            ' sequential image.
            btmB = New Bitmap(CInt(266 / 2.443), CInt(273 / 2.443))
            gB = Graphics.FromImage(btmB)
            gB.FillRectangle(Brushes.White, btmB.GetBounds(GraphicsUnit.Pixel))
            For i As Integer = 0 To pts.GetUpperBound(0)
                Dim i1 As Integer
                ' Joins each vertex to the one two places on, wrapping after the fifth (3→0, 4→1),
                ' so five points trace a five-pointed star.
                If i < 3 Then i1 = i Else i1 = i - 5
                gB.DrawLine(Pens.MidnightBlue, pts(i), pts(i1 + 2))
            Next
            gB.Dispose()
            Return {btmB}
        ElseIf style = style.hexagram Then
            btmB = New Bitmap(CInt(266 / 2.443), CInt(273 / 2.443))
            gB = Graphics.FromImage(btmB)
            gB.FillRectangle(Brushes.White, btmB.GetBounds(GraphicsUnit.Pixel))
            For i As Integer = 0 To pts.GetUpperBound(0)
                Dim i1 As Integer
                ' The same wrap for six points (4→0, 5→1) gives two overlapping triangles.
                If i < 4 Then i1 = i Else i1 = i - 6
                gB.DrawLine(Pens.MidnightBlue, pts(i), pts(i1 + 2))
            Next
            gB.Dispose()
            Return {btmB}
        ElseIf style = style.sequential Then
            Dim btmScrn As New Bitmap(592, 450)
            Dim g As Graphics = Graphics.FromImage(btmScrn)
            g.FillRectangle(Brushes.White, btmScrn.GetBounds(GraphicsUnit.Pixel))
            ' The extra element repeats the first vertex so that DrawLines closes the outline.
            ReDim Preserve pts(0 To pts.Length)
            pts(pts.GetUpperBound(0)) = pts(0)
            Using pen5 As New Pen(Color.MidnightBlue, 5)
                g.DrawLines(pen5, pts)
            End Using
            Dim T As Integer = 450
            Dim R As Integer = 0
            Dim B As Integer = 0
            Dim L As Integer = 592
            Dim sz1 As SizeF
            ' lblPoints must be supplied for this style, and a form must be open to lend its font
            ' family; the loop also grows a box around the drawn labels.
            For i As Integer = 0 To lblPoints.GetUpperBound(0)
                Using lblFont As New Font(My.Application.OpenForms(0).Font.FontFamily, 24, FontStyle.Regular, GraphicsUnit.Pixel)
                    sz1 = g.MeasureString("P" & (i + 1).ToString(), lblFont, New SizeF(592, 450), StringFormat.GenericTypographic)
                    g.DrawString("P" & (i + 1).ToString(), lblFont, Brushes.MidnightBlue, lblPoints(i).X - sz1.Width / 2, lblPoints(i).Y - sz1.Height / 2)
                End Using
                If T > lblPoints(i).Y - sz1.Height / 2 Then T = CInt(lblPoints(i).Y - sz1.Height / 2)
                If R < lblPoints(i).X + sz1.Width Then R = CInt(lblPoints(i).X + sz1.Width)
                If B < lblPoints(i).Y + sz1.Height Then B = CInt(lblPoints(i).Y + sz1.Height)
                If L > lblPoints(i).X - sz1.Width / 2 Then L = CInt(lblPoints(i).X - sz1.Width / 2)
            Next
            ' The box gets a 10-pixel margin on each side, clamped to the 592×450 canvas.
            T = If(T >= 10, T - 10, 0)
            R = If(R + 10 <= 592, R + 10, 592)
            B = If(B + 10 <= 450, B + 10, 450)
            L = If(L >= 10, L - 10, 0)
            Dim W As Integer = R - L
            Dim H As Integer = B - T
            btmB = New Bitmap(W, H)
            gB = Graphics.FromImage(btmB)
            gB.DrawImage(btmScrn, btmB.GetBounds(GraphicsUnit.Pixel), New Rectangle(L, T, W, H), GraphicsUnit.Pixel)
            gB.Dispose()
            g.Dispose()
            btmScrn.Dispose()
            ' The smaller ratio makes the longer side 109 pixels: a 300×200 crop takes 0.363,
            ' giving 109×73 and 327×218.
            Dim ratioA As Decimal = CDec(109 / W)
            Dim ratioB As Decimal = CDec(109 / H)
            Dim ratio As Decimal
            If ratioA < ratioB Then ratio = ratioA Else ratio = ratioB
            Dim btmB1, btmB2 As Bitmap
            btmB1 = New Bitmap(btmB, CInt(W * ratio), CInt(H * ratio))
            btmB2 = New Bitmap(btmB, CInt(W * ratio * 3), CInt(H * ratio * 3))
            btmB.Dispose()
            Dim btmBGuide As Bitmap() = {btmB1, btmB2}
            ' Each scaled image is centred on a white canvas of fixed size, so the output sizes
            ' stay the same whatever the crop's proportions.
            Dim btmTmp As Bitmap() = {New Bitmap(109, 112), New Bitmap(327, 336)}
            Dim gTmp As Graphics() = {Graphics.FromImage(btmTmp(0)), Graphics.FromImage(btmTmp(1))}
            For i As Integer = 0 To 1
                gTmp(i).FillRectangle(Brushes.White, btmTmp(i).GetBounds(GraphicsUnit.Pixel))
                gTmp(i).DrawImage(btmBGuide(i), CInt((btmTmp(i).Width - btmBGuide(i).Width) / 2), CInt((btmTmp(i).Height - btmBGuide(i).Height) / 2))
                gTmp(i).Dispose()
                btmBGuide(i).Dispose()
            Next
            Return btmTmp
        End If
        Return Nothing
    End Function
End Class
