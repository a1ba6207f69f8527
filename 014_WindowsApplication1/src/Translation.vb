''' <summary>
''' Lets the user click grid intersections on a plot running from -8 to 8 in x and -6 to 10 in y to
''' build a polygon, then draws a dashed blue copy shifted by the two spin-box values. Clicks toggle
''' intersections in shapePoints, stored as indexes into the pixel tables rowPoints and colPoints.
''' OnMouseMove must set the hand cursor first, because OnMouseDown accepts a click only while that
''' cursor shows. OnPaint rebuilds everything from shapePoints and the spin boxes on each
''' Invalidate, which clicks, spin changes and Clear trigger.
''' </summary>
Public Class Translation
    ''' <summary>
    ''' Pixel position of 28 grid lines per axis; only the first 17, from 25 to 425, lie inside the
    ''' drawn plot.
    ''' </summary>
    Private rowPoints(27) As Integer
    Private colPoints(27) As Integer
    ''' <summary>
    ''' Chosen intersections in click order, which is also the polygon's vertex order.
    ''' </summary>
    Private shapePoints As New List(Of interSectionPoints)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Double buffering keeps the full repaint on each Invalidate from flickering.
        DoubleBuffered = True
        ' Index i maps to pixel 25 + 25i, so index 8 is 225, the y axis, and index 10 is 275, the
        ' x axis.
        For i = 0 To 27
            colPoints(i) = 25 + (i * 25)
        Next
        For i = 0 To 27
            rowPoints(i) = 25 + (i * 25)
        Next

        ' The menu holding Clear stays disabled until a point exists; OnMouseDown re-enables it.
        ContextMenuStrip1.Enabled = False
        Me.ContextMenuStrip = ContextMenuStrip1
        Me.Controls.Add(Panel1)
        Me.Dock = DockStyle.Fill
    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        ' A pointer within 2 px of both a row line and a column line is on an intersection; the
        ' 427 limit keeps the hand cursor to the visible plot rather than the table entries beyond
        ' it.
        If rowPoints.Any(Function(y) e.Y >= y - 2 And e.Y <= y + 2) AndAlso colPoints.Any(Function(x) e.X >= x - 2 And e.X <= x + 2) Then
            If e.X <= 427 And e.Y <= 427 Then
                Cursor = Cursors.Hand
            End If
        Else
            Cursor = Cursors.Default
        End If
        MyBase.OnMouseMove(e)
    End Sub
    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        ' A right click opens the context menu and must not toggle a point.
        If e.Button = Windows.Forms.MouseButtons.Right Then Exit Sub
        If Cursor = Cursors.Hand Then
            ' FirstOrDefault yields 0 when no line is near, and since every line is at 25 or more,
            ' the check below treats 0 as a miss.
            Dim pointX As Integer = colPoints.FirstOrDefault(Function(x) e.X >= x - 2 And e.X <= x + 2)
            Dim pointY As Integer = rowPoints.FirstOrDefault(Function(y) e.Y >= y - 2 And e.Y <= y + 2)
            If Not pointX = Nothing AndAlso Not pointY = Nothing Then
                Dim ip As New interSectionPoints
                ip.col = Array.IndexOf(colPoints, pointX)
                ip.row = Array.IndexOf(rowPoints, pointY)
                ' A click at pixel (226, 273) snaps to 225 and 275, giving col 8 and row 10, so
                ' gridCol 0 and gridRow 0, the origin; rows count downward, hence 10 - row.
                ip.gridCol = ip.col - 8
                ip.gridRow = 10 - ip.row
                ' Contains compares the structure field by field, so clicking a chosen
                ' intersection again removes it instead of adding a duplicate.
                If Not shapePoints.Contains(ip) Then
                    shapePoints.Add(ip)
                Else
                    shapePoints.Remove(ip)
                End If
                Invalidate()
                ContextMenuStrip1.Enabled = shapePoints.Count > 0
            End If
        End If
        MyBase.OnMouseDown(e)
    End Sub
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim textWidth As Integer

        e.Graphics.DrawRectangle(Pens.LightGray, New Rectangle(25, 25, 400, 400))

        For i = 50 To 400 Step 25
            e.Graphics.DrawLine(Pens.LightGray, i, 25, i, 425)
        Next
        For i = 50 To 400 Step 25
            e.Graphics.DrawLine(Pens.LightGray, 25, i, 425, i)
        Next
        e.Graphics.DrawLine(Pens.Black, 225, 25, 225, 425)
        e.Graphics.DrawLine(Pens.Black, 25, 275, 425, 275)

        For i = -8 To 8
            textWidth = e.Graphics.MeasureString(i.ToString, New Font(Font.FontFamily, 7)).Width
            ' x = 25 + (i + 8) * 25 - width puts each label's right edge on its line, e.g. 225 for
            ' 0.
            e.Graphics.DrawString(i.ToString, New Font(Font.FontFamily, 7), Brushes.Black, 25 + ((i + 8) * 25) - textWidth, 276)
        Next
        For i = -6 To 10
            textWidth = e.Graphics.MeasureString(i.ToString, New Font(Font.FontFamily, 7)).Width
            ' Labels rise 25 px per unit from 426 at -6, so 0 sits at 276 just under the x axis
            ' and 10 at 26.
            e.Graphics.DrawString(i.ToString, New Font(Font.FontFamily, 7), Brushes.Black, 225 - textWidth, 426 - ((i + 6) * 25))
        Next

        e.Graphics.DrawString("x", New Font(Font.FontFamily, 7), Brushes.Black, 432, 268)
        e.Graphics.DrawString("y", New Font(Font.FontFamily, 7), Brushes.Black, 222, 8)
        ' From here on paint stays within the plot and its 1 px rim, so the labels in the margins
        ' are kept.
        e.Graphics.SetClip(New Rectangle(24, 24, 403, 403))

        Dim xTrans As Integer = Convert.ToInt32(nudXPosition.Value)
        Dim yTrans As Integer = Convert.ToInt32(nudYPosition.Value)

        ' Fewer than three points make no polygon, so they show as dots.
        If shapePoints.Count < 3 Then
            For Each interSection In shapePoints
                e.Graphics.FillEllipse(Brushes.Red, New Rectangle(colPoints(interSection.col) - 2, rowPoints(interSection.row) - 2, 5, 5))
            Next
        End If

        If shapePoints.Count >= 3 Then
            ' DrawLines leaves the path open; the next line closes it from the last point back to
            ' the first.
            e.Graphics.DrawLines(New Pen(Color.Red, 3), Array.ConvertAll(shapePoints.ToArray, Function(ip As interSectionPoints) New Point(colPoints(ip.col), rowPoints(ip.row))))
            e.Graphics.DrawLine(New Pen(Color.Red, 3), colPoints(shapePoints.Last.col), rowPoints(shapePoints.Last.row), colPoints(shapePoints.First.col), rowPoints(shapePoints.First.row))
        End If

        Dim transPoints As List(Of interSectionPoints) = Nothing
        ' Shift in index space: columns grow with x but rows grow downward, so the y shift is
        ' negated; a y value of 2 moves each point 2 rows up.
        transPoints = New List(Of interSectionPoints)(Array.ConvertAll(shapePoints.ToArray, Function(ip As interSectionPoints) New interSectionPoints With {.col = ip.col + xTrans, .row = ip.row + swapPolarity(yTrans)}))
        ' Converts indexes to plot coordinates as OnMouseDown does, so ic2X and ir2Y can map them
        ' back to pixels.
        transPoints = New List(Of interSectionPoints)(Array.ConvertAll(transPoints.ToArray, Function(ip As interSectionPoints) New interSectionPoints With {.col = ip.col - 8, .row = 10 - ip.row}))
        Dim transPen As New Pen(Color.Blue, 2)
        transPen.DashStyle = Drawing2D.DashStyle.Dash
        If transPoints.Count >= 3 Then
            e.Graphics.DrawLines(transPen, Array.ConvertAll(transPoints.ToArray, Function(ip As interSectionPoints) New Point(ic2X(ip.col), ir2Y(ip.row))))
            e.Graphics.DrawLine(transPen, ic2X(transPoints.Last.col), ir2Y(transPoints.Last.row), ic2X(transPoints.First.col), ir2Y(transPoints.First.row))
        End If

        ' A 16 px green plus marks the plot point given by the two spin values, the tip of the
        ' shift.
        e.Graphics.DrawLine(New Pen(Color.LimeGreen, 2), ic2X(Convert.ToInt32(nudXPosition.Value)) - 8, ir2Y(Convert.ToInt32(nudYPosition.Value)), ic2X(Convert.ToInt32(nudXPosition.Value)) + 8, ir2Y(Convert.ToInt32(nudYPosition.Value)))
        e.Graphics.DrawLine(New Pen(Color.LimeGreen, 2), ic2X(Convert.ToInt32(nudXPosition.Value)), ir2Y(Convert.ToInt32(nudYPosition.Value)) - 8, ic2X(Convert.ToInt32(nudXPosition.Value)), ir2Y(Convert.ToInt32(nudYPosition.Value)) + 8)

        ' Translated parts outside the plot are already cut off by the clip, which also keeps
        ' these fills off the labels.
        e.Graphics.FillRectangle(New SolidBrush(SystemColors.Control), New Rectangle(0, 0, Me.Width, 24))
        e.Graphics.FillRectangle(New SolidBrush(SystemColors.Control), New Rectangle(0, 0, 24, Me.Height))
        e.Graphics.FillRectangle(New SolidBrush(SystemColors.Control), New Rectangle(0, 426, Me.Width, Me.Height - 426))
        e.Graphics.FillRectangle(New SolidBrush(SystemColors.Control), New Rectangle(Me.Width - 24, 0, 24, Me.Height))
        MyBase.OnPaint(e)
    End Sub

    Private Structure interSectionPoints
        Dim col As Integer
        Dim row As Integer
        Dim gridCol As Integer
        Dim gridRow As Integer
    End Structure

    ''' <summary>
    ''' Returns the negation of x for every input: 3 gives -3, -2 gives 2.
    ''' </summary>
    Private Function swapPolarity(x As Integer) As Integer
        If x < 0 Then
            Return Math.Abs(x)
        Else
            Return 0 - x
        End If
    End Function

    ''' <summary>
    ''' Both branches give (x + 9) * 25; the formula covers points shifted left of the table, e.g. x
    ''' = -10 gives -25, which the clip hides.
    ''' </summary>
    Private Function ic2X(x As Integer) As Integer
        If x + 8 < 0 Then
            Return (x + 9) * 25
        Else
            Return colPoints(x + 8)
        End If
    End Function
    ''' <summary>
    ''' Both branches give (11 - y) * 25: y = 10 gives 25, and y = 12 gives -25 above the plot,
    ''' which the clip hides.
    ''' </summary>
    Private Function ir2Y(y As Integer) As Integer
        If y - 10 > 0 Then
            Return ((0 - (y - 11)) * 25)
        Else
            Return rowPoints(Math.Abs(y - 10))
        End If
    End Function

    ''' <summary>
    ''' A repaint is enough, since OnPaint reads both spin values directly.
    ''' </summary>
    Private Sub nudXPosition_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudXPosition.ValueChanged
        Invalidate()
    End Sub
    Private Sub nudYPosition_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudYPosition.ValueChanged
        Invalidate()
    End Sub
    Private Sub ClearToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ClearToolStripMenuItem.Click
        shapePoints.Clear()
        Invalidate()
    End Sub

    Private Sub NumericUpDowns_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles nudXPosition.KeyPress, nudYPosition.KeyPress
        ' Marking each key press handled discards typed characters, so values cannot be typed in.
        e.Handled = True
    End Sub
End Class
