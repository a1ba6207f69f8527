''' <summary>
''' Interactive enlargement plot on a panel. Clicking near an intersection of a 25 px grid toggles a
''' shape vertex, and the vertices are kept in click order in shapePoints. OnPaint redraws
''' everything from that list plus the centre, scale and polarity controls. OnMouseMove sets the
''' hand cursor over an intersection, and OnMouseDown acts only while that cursor shows, so both
''' share the ±2 px hit rule. With three or more vertices OnPaint maps grid coordinates to pixels
''' through ic2X and ir2Y, then draws the shape in red and its scaled image in blue.
''' </summary>
Public Class Enlargement
    Inherits Panel

    ''' <summary>
    ''' Pixel positions of 28 lines, 25 to 700 in steps of 25. Only indices 0 to 16 (25 to 425) lie
    ''' on the drawn grid, and a vertex's row and col are indices into these arrays.
    ''' </summary>
    Private rowPoints(27) As Integer
    Private colPoints(27) As Integer

    ''' <summary>
    ''' col and row index colPoints and rowPoints, while gridCol and gridRow are plot coordinates
    ''' with the origin at index 8 across and 10 down. As a structure it is matched by field values
    ''' in Contains and Remove.
    ''' </summary>
    Private Structure interSectionPoints
        Public col As Integer
        Public row As Integer
        Public gridCol As Integer
        Public gridRow As Integer
    End Structure
    Private shapePoints As New List(Of interSectionPoints)

    Sub New()
        InitializeComponent()
        ' Double buffering avoids flicker, since every click and control change repaints the whole
        ' panel.
        DoubleBuffered = True

        For i As Integer = 0 To 27
            colPoints(i) = 25 + i * 25
        Next

        For i As Integer = 0 To 27
            rowPoints(i) = 25 + i * 25
        Next

        Me.ContextMenuStrip = ContextMenuStrip1
        ' The context menu stays off until OnMouseDown adds the first vertex.
        ContextMenuStrip1.Enabled = False

        Me.Controls.Add(Panel1)
        ' Puts Panel1 below the plot, which ends at y 425, keeping its own size.
        Panel1.SetBounds(25, 458, Panel1.Width, Panel1.Height, BoundsSpecified.Location)

        Me.Dock = DockStyle.Fill
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The pointer must be within 2 px of both a row line and a column line. Intersections past
        ' 427 px never get the hand cursor, so the array entries beyond the drawn grid cannot be
        ' clicked.
        If rowPoints.Any(Function(n) e.Y >= n - 2 And e.Y <= n + 2) AndAlso colPoints.Any(Function(n) e.X >= n - 2 And e.X <= n + 2) Then
            If e.X <= 427 And e.Y <= 427 Then
                Me.Cursor = Cursors.Hand
            End If

        Else
            Me.Cursor = Cursors.Default
        End If

        MyBase.OnMouseMove(e)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Right clicks never toggle a vertex.
        If e.Button = Windows.Forms.MouseButtons.Right Then Exit Sub

        ' The hand cursor set in OnMouseMove marks that the press is on an intersection.
        If Me.Cursor = Cursors.Hand Then
            Dim sectionCol As Integer = colPoints.FirstOrDefault(Function(n) e.X >= n - 2 And e.X <= n + 2)
            Dim sectionRow As Integer = rowPoints.FirstOrDefault(Function(n) e.Y >= n - 2 And e.Y <= n + 2)

            ' FirstOrDefault yields 0 on no match, and no line lies at 0, so comparing with
            ' Nothing detects a miss.
            If sectionCol = Nothing Then Exit Sub
            If sectionRow = Nothing Then Exit Sub

            Dim interSection As New interSectionPoints
            interSection.col = Array.IndexOf(colPoints, sectionCol)
            interSection.row = Array.IndexOf(rowPoints, sectionRow)

            ' Example: a click at (225, 275) gives indices 8 and 10, so grid (0, 0); a click at
            ' (25, 25) gives grid (-8, 10).
            interSection.gridCol = interSection.col - 8
            interSection.gridRow = 10 - interSection.row

            ' Clicking an existing vertex removes it; list order is the order the outline is drawn
            ' in.
            If Not shapePoints.Contains(interSection) Then
                shapePoints.Add(interSection)
            Else
                shapePoints.Remove(interSection)
            End If


            Me.Invalidate()

            ContextMenuStrip1.Enabled = shapePoints.Count > 0
        End If
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality

        e.Graphics.DrawRectangle(Pens.LightGray, New Rectangle(25, 25, 400, 400))

        For i As Integer = 50 To 400 Step 25
            e.Graphics.DrawLine(Pens.LightGray, i, 25, i, 425)
        Next

        For i As Integer = 50 To 400 Step 25
            e.Graphics.DrawLine(Pens.LightGray, 25, i, 425, i)
        Next

        e.Graphics.DrawLine(Pens.Black, 225, 25, 225, 425)
        e.Graphics.DrawLine(Pens.Black, 25, 275, 425, 275)

        For i As Integer = -8 To 8
            ' Each label is right-aligned against its grid line, just under the x axis at y 276.
            Dim width As Integer = e.Graphics.MeasureString(i.ToString, New Font(Font.FontFamily, 7)).Width
            e.Graphics.DrawString(i.ToString, New Font(Font.FontFamily, 7), Brushes.Black, 25 + (i + 8) * 25 - width, 276)
        Next

        For i As Integer = -6 To 10
            Dim width As Integer = e.Graphics.MeasureString(i.ToString, New Font(Font.FontFamily, 7)).Width
            ' Example: i = 0 is drawn at y 426 - 150 = 276, beside the origin; i = 10 at y 26, by
            ' the top line.
            e.Graphics.DrawString(i.ToString, New Font(Font.FontFamily, 7), Brushes.Black, 225 - width, 426 - (i + 6) * 25)
        Next

        e.Graphics.DrawString("x", New Font(Font.FontFamily, 7), Brushes.Black, 432, 268)
        e.Graphics.DrawString("y", New Font(Font.FontFamily, 7), Brushes.Black, 222, 8)
        ' From here on paint stays within the plot and its 1 px rim, so the labels in the margins
        ' are kept.
        e.Graphics.SetClip(New Rectangle(24, 24, 403, 403))

        ' Centre of enlargement in grid coordinates, turned into pixels by ic2X and ir2Y.
        Dim x As Integer = Convert.ToInt32(nudXPosition.Value)
        Dim y As Integer = Convert.ToInt32(nudYPosition.Value)

        ' Fewer than three vertices make no shape to enlarge, so only red dots are drawn.
        If shapePoints.Count < 3 Then
            For Each point As interSectionPoints In shapePoints
                e.Graphics.FillEllipse(Brushes.Red, New Rectangle(colPoints(point.col) - 2, rowPoints(point.row) - 2, 5, 5))
            Next
        Else
            ' Moves each vertex's grid coordinates into col and row so the next line can turn them
            ' into pixels.
            Dim gridList As List(Of interSectionPoints) = New List(Of interSectionPoints)(Array.ConvertAll(shapePoints.ToArray, New Converter(Of interSectionPoints, interSectionPoints)(Function(ip As interSectionPoints) New interSectionPoints With {.col = ip.gridCol, .row = ip.gridRow})))

            Dim points() As Point = Array.ConvertAll(gridList.ToArray, New Converter(Of interSectionPoints, Point)(Function(ip As interSectionPoints) New Point(ic2X(ip.col), ir2Y(ip.row))))
            Dim [center] As New Point(ic2X(x), ir2Y(y))
            Dim imagePoints As List(Of Point) = New List(Of Point)

            For i As Integer = 0 To points.GetUpperBound(0)
                Dim imageX As Integer
                Dim imageY As Integer
                ' The image point lies at the scaled distance along the resulting angle, with the
                ' sine subtracted because screen Y grows downward.
                Dim lineLength As Integer = measurement.lineLength([center], points(i))
                ' Polarity "-" uses 180 instead of 360, turning the angle half a turn and putting
                ' the image on the opposite side of the centre. The angle is held in whole
                ' degrees.
                Dim lineAngle As Integer = If((lblPolarity.Text = "+"), 360, 180) - angles.FindAngle([center], points(i))
                ' The scaled length is rounded to whole pixels, e.g. 100 px at scale 1.5 gives
                ' 150.
                Dim enlargedLength As Integer = Convert.ToInt32(lineLength * nudScale.Value)

                Dim enlargedPointAngle As Single = Math.PI * (lineAngle / 180)

                imageX = CInt([center].X + (Math.Cos(enlargedPointAngle) * enlargedLength))
                imageY = CInt([center].Y - (Math.Sin(enlargedPointAngle) * enlargedLength))

                ' Snaps the new X and Y, each on its own, to the first earlier image point within
                ' 3 px, so vertices that rounding leaves a few pixels apart still line up.
                Dim Xmatched As Point = imagePoints.FirstOrDefault(Function(p) p.X >= imageX - 3 And p.X <= imageX + 3)
                Dim Ymatched As Point = imagePoints.FirstOrDefault(Function(p) p.Y >= imageY - 3 And p.Y <= imageY + 3)

                If Xmatched <> Nothing Then imageX = Xmatched.X
                If Ymatched <> Nothing Then imageY = Ymatched.Y
                imagePoints.Add(New Point(imageX, imageY))
            Next
            ' Repeating the first point makes DrawLines close the image outline.
            imagePoints.Add(imagePoints(0))

            Dim dashpen As New Pen(Color.LimeGreen) With {.DashStyle = Drawing2D.DashStyle.Dash}

            If lblPolarity.Text = "+" Then
                For i As Integer = 0 To points.GetUpperBound(0)
                    ' With positive polarity image and vertex lie on one ray, so a single line
                    ' reaches the image when scale is above 1 and the vertex otherwise.
                    e.Graphics.DrawLine(dashpen, [center], If(nudScale.Value > 1, imagePoints(i), points(i)))
                Next
            Else
                For i As Integer = 0 To points.GetUpperBound(0)
                    ' With negative polarity they lie on opposite sides of the centre, so both are
                    ' drawn.
                    e.Graphics.DrawLine(dashpen, [center], points(i))
                    e.Graphics.DrawLine(dashpen, [center], imagePoints(i))
                Next
            End If

            e.Graphics.DrawLines(New Pen(Color.Red, 3), Array.ConvertAll(shapePoints.ToArray, New Converter(Of interSectionPoints, Point)(Function(ip As interSectionPoints) New Point(colPoints(ip.col), rowPoints(ip.row)))))
            ' DrawLines leaves the outline open, so the edge from last back to first vertex is
            ' drawn separately.
            e.Graphics.DrawLine(New Pen(Color.Red, 3), colPoints(shapePoints.Last.col), rowPoints(shapePoints.Last.row), colPoints(shapePoints.First.col), rowPoints(shapePoints.First.row))

            Dim imagePen As New Pen(Color.Blue, 2) With {.DashStyle = Drawing2D.DashStyle.Dash}
            e.Graphics.DrawLines(imagePen, imagePoints.ToArray)
        End If
        ' Green cross with 8 px arms marks the centre of enlargement.
        e.Graphics.DrawLine(New Pen(Color.LimeGreen, 2), ic2X(Convert.ToInt32(nudXPosition.Value)) - 8, ir2Y(Convert.ToInt32(nudYPosition.Value)), ic2X(Convert.ToInt32(nudXPosition.Value)) + 8, ir2Y(Convert.ToInt32(nudYPosition.Value)))
        e.Graphics.DrawLine(New Pen(Color.LimeGreen, 2), ic2X(Convert.ToInt32(nudXPosition.Value)), ir2Y(Convert.ToInt32(nudYPosition.Value)) - 8, ic2X(Convert.ToInt32(nudXPosition.Value)), ir2Y(Convert.ToInt32(nudYPosition.Value)) + 8)

        ' Parts of the image that fall off the grid are already cut off by the clip, which also
        ' keeps these masks off the axis labels.
        e.Graphics.FillRectangle(New SolidBrush(SystemColors.Control), New Rectangle(0, 0, Me.Width, 24))
        e.Graphics.FillRectangle(New SolidBrush(SystemColors.Control), New Rectangle(0, 0, 24, Me.Height))
        e.Graphics.FillRectangle(New SolidBrush(SystemColors.Control), New Rectangle(0, 426, Me.Width, Me.Height - 426))
        e.Graphics.FillRectangle(New SolidBrush(SystemColors.Control), New Rectangle(Me.Width - 24, 0, 24, Me.Height))

        MyBase.OnPaint(e)
    End Sub

    ''' <summary>
    ''' Negates x: -3 gives 3, 3 gives -3, 0 stays 0.
    ''' </summary>
    Private Function swapPolarity(ByVal x As Integer) As Integer
        If x < 0 Then
            Return Math.Abs(x)
        Else
            Return -x
        End If
    End Function

    ''' <summary>
    ''' Maps a grid column to pixel 225 + 25x; both branches give that value, e.g. 0 gives 225 and
    ''' -9 gives 0, outside the array.
    ''' </summary>
    Private Function ic2X(ByVal x As Integer) As Integer
        If (x + 8) < 0 Then
            Return (x + 9) * 25
        Else
            Return colPoints(x + 8)
        End If
    End Function

    ''' <summary>
    ''' Maps a grid row to pixel 275 - 25y; e.g. 10 gives 25 and 11 gives 0 through the branch
    ''' outside the array.
    ''' </summary>
    Private Function ir2Y(ByVal y As Integer) As Integer
        If (y - 10) > 0 Then
            Return (-(y - 11)) * 25
        Else
            Return rowPoints(Math.Abs(y - 10))
        End If
    End Function

    Private Sub nudYPosition_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudYPosition.ValueChanged
        Me.Invalidate()
    End Sub

    Private Sub nudScale_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudScale.ValueChanged
        Me.Invalidate()
    End Sub

    Private Sub nudXPosition_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudXPosition.ValueChanged
        Me.Invalidate()
    End Sub

    Private Sub ClearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripMenuItem.Click
        ' An empty list makes OnPaint show only the grid and the centre cross.
        shapePoints.Clear()
        Me.Invalidate()
    End Sub

    Private Sub NumericUpDown3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudXPosition.KeyPress, nudYPosition.KeyPress, nudScale.KeyPress
        ' Typed characters are swallowed, so these values change only through the spin controls.
        e.Handled = True
    End Sub

    Private Sub lblPolarity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPolarity.Click
        ' The label text is the polarity state that OnPaint reads; a click toggles it between +
        ' and -.
        If lblPolarity.Text = "+" Then
            lblPolarity.Text = "-"
        Else
            lblPolarity.Text = "+"
        End If
        Me.Invalidate()
    End Sub

End Class
