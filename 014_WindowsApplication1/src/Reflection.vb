''' <summary>
''' Lets the user click gridline intersections on a 16-by-16 plot to build a polygon, then draws a
''' chosen line of symmetry and the polygon's reflection across it as a dashed blue outline.
''' OnMouseDown toggles points in shapePoints, storing both array indices into colPoints and
''' rowPoints and grid coordinates whose origin sits at index (8, 10). OnPaint reads those points,
''' lineOfSymmetry and the numeric offset to draw the grid, the shape, the mirror line and the
''' reflection. The combo box and the up/down control update lineOfSymmetry and the diagonal end
''' points, then invalidate to repaint, and ic2X and ir2Y turn reflected grid coordinates back into
''' pixels.
''' </summary>
Public Class Reflection
#Region "VARIABLES"
    ''' <summary>
    ''' Both arrays hold pixels 25, 50, ... 700 (index times 25 plus 25); only indices 0 to 16 fall
    ''' on the drawn 25 to 425 plot, and the rest let ic2X and ir2Y map points past it.
    ''' </summary>
    Private rowPoints(27) As Integer                                                                 'Maps the gridline numbers.
    Private colPoints(27) As Integer
    ''' <summary>
    ''' Order is click order and becomes the polygon's vertex order in OnPaint; an entry appears at
    ''' most once because OnMouseDown toggles it.
    ''' </summary>
    Private shapePoints As New List(Of interSectionPoints)                                           'Points of gridline intersections.
    ''' <summary>
    ''' Starts at 0, which is mirrorLine.vertical, matching the combo's first item "Vertical".
    ''' </summary>
    Private lineOfSymmetry As mirrorLine
    ''' <summary>
    ''' Pixel end points of the two diagonal mirror lines, filled by nudIntersection_ValueChanged;
    ''' they stay at (0, 0) until that runs.
    ''' </summary>
    Private dStartPointNWtoSE As Point
    Private dEndPointNWtoSE As Point
    Private dStartPointSWtoNE As Point
    Private dEndPointSWtoNE As Point
#End Region
#Region "CREATOR"
    Public Sub New()
        InitializeComponent()
        ' Every click and control change repaints the whole control, so double buffering keeps
        ' those repaints from flickering.
        DoubleBuffered = True

        For i As Integer = 0 To 27
            colPoints(i) = 25 + (i * 25)
        Next

        For i As Integer = 0 To 27
            rowPoints(i) = 25 + (i * 25)
        Next

        ' The item order must match the mirrorLine values, because cboLine_SelectedIndexChanged
        ' casts SelectedIndex straight to the enum.
        cboLine.DataSource = New String() {"Vertical", "Horizontal", "Diagonal - SW to NE", "Diagonal - NW to SE"}
        ' The offset moves the mirror line by whole grid units; at -4 a horizontal reflection
        ' reaches grid row -18, which ir2Y still maps.
        nudIntersection.Minimum = -4
        nudIntersection.Maximum = 4
        ContextMenuStrip = ContextMenuStrip1
        ' Disabled until OnMouseDown records at least one point, so the right-click menu has
        ' nothing to offer on an empty grid.
        ContextMenuStrip1.Enabled = False
        Controls.Add(Panel1)
        ' Only the location is applied, placing the panel at y = 461 below the plot and its labels
        ' while keeping its designer size.
        Panel1.SetBounds(25, 461, Panel1.Width, Panel1.Height, BoundsSpecified.Location)
        Me.Dock = DockStyle.Fill
        ' The handlers are attached after DataSource is set, so binding the list does not run them
        ' during construction.
        AddHandler cboLine.SelectedIndexChanged, AddressOf cboLine_SelectedIndexChanged
        AddHandler nudIntersection.ValueChanged, AddressOf nudIntersection_ValueChanged
    End Sub

#End Region
#Region "OVERRIDES"
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' A position counts as an intersection when both coordinates are within 2 px of a
        ' gridline; because the arrays run past the plot, the 427 test limits the hand cursor to
        ' the drawn grid.
        If rowPoints.Any(Function(ypos) (e.Y >= ypos - 2) And (e.Y <= ypos + 2)) AndAlso colPoints.Any(Function(xpos) (e.X >= xpos - 2) And (e.X <= xpos + 2)) Then
            If (e.X <= 427) And (e.Y <= 427) Then
                Cursor = Cursors.Hand
            End If
        Else
            Cursor = Cursors.Default
        End If

        MyBase.OnMouseMove(e)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then Exit Sub    'Exit sub for right click which uses the context menu.

        ' Clicks are accepted only while OnMouseMove has shown the hand cursor.
        If Cursor = Cursors.Hand Then
            Dim x As Integer = (From a As Integer In colPoints Where (e.X >= a - 2) And (e.X <= a + 2)).FirstOrDefault    'Take the X and Y values of the current Cursor position and
            Dim y As Integer = (From a As Integer In rowPoints Where (e.Y >= a - 2) And (e.Y <= a + 2)).FirstOrDefault    'let it take the nearest intersection on the grid.
            ' FirstOrDefault gives 0 only when no gridline is within 2 px, since the smallest
            ' entry is 25, so the zero tests drop a click that missed an intersection.
            If x = 0 Then Exit Sub 'Exits to prevent the X=0 OR Y=0 from recording. x and y will be the outer grid points.

            Dim addingPoint As New interSectionPoints

            If y = 0 Then Exit Sub

            ' Example: a click at (301, 349) matches 300 and 350, giving col 11 and row 13, so
            ' gridCol 3 and gridRow -3; indices 8 and 10 are where the black axes are drawn.
            addingPoint.col = Array.IndexOf(colPoints, x)
            addingPoint.row = Array.IndexOf(rowPoints, y)
            addingPoint.gridCol = addingPoint.col - 8
            addingPoint.gridRow = 10 - addingPoint.row

            ' Contains uses structure equality over all four fields, all derived from the same
            ' pixel, so clicking a recorded intersection again removes it.
            If Not shapePoints.Contains(addingPoint) Then
                shapePoints.Add(addingPoint)
            Else
                shapePoints.Remove(addingPoint)
            End If

            Invalidate()

            ContextMenuStrip1.Enabled = (shapePoints.Count > 0)

        End If

        ' The early exits above return before this call, so the MouseDown event is not raised for
        ' those clicks.
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Read on every paint so the mirror line and reflection follow the current offset in -4 to
        ' 4.
        Dim mirrorIndex As Integer = Convert.ToInt32(nudIntersection.Value)

        '---------------------------------------------------------DRAW LABELS, and GRID BACKGROUND-----------------------------------------------

        e.Graphics.DrawRectangle(Pens.LightGray, New Rectangle(25, 25, 400, 400))

        ' Inner gridlines every 25 px; the frame drawn above supplies 25 and 425.
        For i As Integer = 50 To 400 Step 25
            e.Graphics.DrawLine(Pens.LightGray, i, 25, i, 425)
        Next

        For i As Integer = 50 To 400 Step 25
            e.Graphics.DrawLine(Pens.LightGray, 25, i, 425, i)
        Next

        ' Axes sit at column index 8 (x = 225) and row index 10 (y = 275), matching the gridCol
        ' and gridRow offsets in OnMouseDown.
        e.Graphics.DrawLine(Pens.Black, 225, 25, 225, 425)
        e.Graphics.DrawLine(Pens.Black, 25, 275, 425, 275)

        ' Subtracting the measured width right-aligns each number against its gridline, e.g. the 0
        ' ends at x = 225.
        For i As Integer = -8 To 8
            Dim w As Integer = e.Graphics.MeasureString(i.ToString, New Font(Font.FontFamily, 7)).Width
            e.Graphics.DrawString(i.ToString, New Font(Font.FontFamily, 7), Brushes.Black, 25 + ((i + 8) * 25) - w, 276) 'x axis label
        Next

        ' The y labels run from -6 at the bottom (426 - 0) to 10 at the top (426 - 400), so 0
        ' lands beside the x axis at 276.
        For i As Integer = -6 To 10
            Dim w As Integer = e.Graphics.MeasureString(i.ToString, New Font(Font.FontFamily, 7)).Width
            e.Graphics.DrawString(i.ToString, New Font(Font.FontFamily, 7), Brushes.Black, 225 - w, 426 - ((i + 6) * 25)) 'y axis label
        Next

        e.Graphics.DrawString("x", New Font(Font.FontFamily, 7), Brushes.Black, 432, 268)
        e.Graphics.DrawString("y", New Font(Font.FontFamily, 7), Brushes.Black, 222, 8)
        ' From here on paint stays within the plot and its 1 px rim, so the labels in the margins
        ' are kept.
        e.Graphics.SetClip(New Rectangle(24, 24, 403, 403))

        '---------------------------------------------------------DRAW INTERSECTION POINTS-------------------------------------------------------

        If shapePoints.Count < 3 Then
            'Draw points of intersections as red dots on the grid.
            For Each i As interSectionPoints In shapePoints
                ' Dots use col and row as indices into colPoints and rowPoints, not as grid
                ' coordinates.
                e.Graphics.FillEllipse(Brushes.Red, New Rectangle(colPoints(i.col) - 2, rowPoints(i.row) - 2, 5, 5))
            Next
        Else
            'Draw lines between 3 or more points created by the user.
            e.Graphics.DrawLines(New Pen(Color.Red, 3), Array.ConvertAll(shapePoints.ToArray, Function(ip) New Point(colPoints(ip.col), rowPoints(ip.row))))

            'Draw a line connecting the first and last poits on a closed shape.
            e.Graphics.DrawLine(New Pen(Color.Red, 3), colPoints(shapePoints.Last.col), rowPoints(shapePoints.Last.row), colPoints(shapePoints.First.col), rowPoints(shapePoints.First.row))
        End If

        '---------------------------------------------------------DRAW REFLECTION LINE-----------------------------------------------------------

        Dim mirrorPen As New Pen(Color.LimeGreen, 2) : mirrorPen.DashStyle = Drawing2D.DashStyle.Dash
        ' Each case below fills this with grid coordinates of the reflected vertices, in the same
        ' order as shapePoints.
        Dim overlay As New List(Of interSectionPoints)

        Select Case lineOfSymmetry
            Case Is = mirrorLine.horizontal
                ' Both branches place the line at 275 - mirrorIndex * 25, the pixel of grid row
                ' mirrorIndex; e.g. 2 gives y = 225.
                If mirrorIndex >= 0 Then
                    e.Graphics.DrawLine(mirrorPen, 25, 275 - (mirrorIndex * 25), 425, 275 - (mirrorIndex * 25))
                Else
                    e.Graphics.DrawLine(mirrorPen, 25, 275 + (Math.Abs(mirrorIndex) * 25), 425, 275 + (Math.Abs(mirrorIndex) * 25))
                End If

                ' Since swapPolarity negates, the two steps give row = 2 * mirrorIndex - gridRow,
                ' the reflection across y = mirrorIndex; e.g. gridRow 3 with mirror 1 becomes -2
                ' and then -1.
                Dim shape As New List(Of interSectionPoints)(Array.ConvertAll(shapePoints.ToArray, Function(ip As interSectionPoints) As interSectionPoints
                                                                                                       Return New interSectionPoints With {
                                                                                                           .col = ip.gridCol,
                                                                                                           .row = swapPolarity(ip.gridRow - mirrorIndex)
                                                                                                       }
                                                                                                   End Function))

                overlay = New List(Of interSectionPoints)(Array.ConvertAll(shape.ToArray, Function(ip As interSectionPoints) As interSectionPoints
                                                                                              Return New interSectionPoints With {
                                                                                                  .col = ip.col,
                                                                                                  .row = ip.row + mirrorIndex
                                                                                              }
                                                                                          End Function))

            Case Is = mirrorLine.vertical
                ' Both branches place the line at 225 + mirrorIndex * 25, the pixel of grid column
                ' mirrorIndex.
                If mirrorIndex >= 0 Then
                    e.Graphics.DrawLine(mirrorPen, 225 + (mirrorIndex * 25), 25, 225 + (mirrorIndex * 25), 425)
                Else
                    e.Graphics.DrawLine(mirrorPen, 225 - (Math.Abs(mirrorIndex) * 25), 25, 225 - (Math.Abs(mirrorIndex) * 25), 425)
                End If

                ' Same two-step reflection on the column, col = 2 * mirrorIndex - gridCol; e.g.
                ' gridCol -2 with mirror 1 becomes 3 and then 4.
                Dim shape As New List(Of interSectionPoints)(Array.ConvertAll(shapePoints.ToArray, Function(ip As interSectionPoints) As interSectionPoints
                                                                                                       Return New interSectionPoints With {
                                                                                                           .col = swapPolarity(ip.gridCol - mirrorIndex),
                                                                                                           .row = ip.gridRow
                                                                                                       }
                                                                                                   End Function))

                overlay = New List(Of interSectionPoints)(Array.ConvertAll(shape.ToArray, Function(ip As interSectionPoints) As interSectionPoints
                                                                                              Return New interSectionPoints With {
                                                                                                  .col = ip.col + mirrorIndex,
                                                                                                  .row = ip.row
                                                                                              }
                                                                                          End Function))

            Case Is = mirrorLine.SWtoNE
                e.Graphics.DrawLine(mirrorPen, dStartPointSWtoNE, dEndPointSWtoNE)

                ' Reflecting across y = x + mirrorIndex sends (x, y) to (y - mirrorIndex, x +
                ' mirrorIndex); the inner .col and .row refer to the new value's fields, copying
                ' the swapped pair into gridCol and gridRow.
                Dim shape As New List(Of interSectionPoints)(Array.ConvertAll(shapePoints.ToArray, Function(ip As interSectionPoints) As interSectionPoints
                                                                                                       Return New interSectionPoints With {
                                                                                                           .col = ip.gridRow - mirrorIndex,
                                                                                                           .row = ip.gridCol,
                                                                                                           .gridCol = .col,
                                                                                                           .gridRow = .row
                                                                                                                       }
                                                                                                   End Function))

                ' Adding the offset back completes the map; e.g. (2, 5) with mirror 1 goes to (4,
                ' 3), whose midpoint (3, 4) lies on y = x + 1.
                overlay = New List(Of interSectionPoints)(Array.ConvertAll(shape.ToArray, Function(ip As interSectionPoints) As interSectionPoints
                                                                                              Return New interSectionPoints With {
                                                                                                  .col = ip.col,
                                                                                                  .row = ip.gridRow + mirrorIndex
                                                                                              }
                                                                                          End Function))

            Case Is = mirrorLine.NWtoSE
                e.Graphics.DrawLine(mirrorPen, dStartPointNWtoSE, dEndPointNWtoSE)

                ' Reflecting across y = -x + mirrorIndex sends (x, y) to (mirrorIndex - y,
                ' mirrorIndex - x); here the row is only negated and the offset is added in the
                ' next step.
                Dim shape As New List(Of interSectionPoints)(Array.ConvertAll(shapePoints.ToArray, Function(ip As interSectionPoints) As interSectionPoints
                                                                                                       Return New interSectionPoints With {
                                                                                                           .col = swapPolarity(ip.gridRow - mirrorIndex),
                                                                                                           .row = swapPolarity(ip.gridCol),
                                                                                                           .gridCol = .col,
                                                                                                           .gridRow = .row
                                                                                                                       }
                                                                                                   End Function))

                ' E.g. (2, 5) with mirror 1 becomes (-4, -1), whose midpoint (-1, 2) lies on y =
                ' -x + 1.
                overlay = New List(Of interSectionPoints)(Array.ConvertAll(shape.ToArray, Function(ip As interSectionPoints) As interSectionPoints
                                                                                              Return New interSectionPoints With {
                                                                                                  .col = ip.col,
                                                                                                  .row = ip.gridRow + mirrorIndex
                                                                                              }
                                                                                          End Function))
        End Select

        '---------------------------------------------------------DRAW REFLECTION OVERLAY--------------------------------------------------------

        Dim overPen As New Pen(Color.Blue, 2) : overPen.DashStyle = Drawing2D.DashStyle.Dash

        ' Matches the polygon test above: fewer than three points are drawn as dots, so no
        ' reflected outline is drawn for them.
        If overlay.Count >= 3 Then
            ' ic2X and ir2Y turn the grid coordinates back into pixels; vertices beyond the plot
            ' are cut off by the clip.
            e.Graphics.DrawLines(overPen, Array.ConvertAll(overlay.ToArray, Function(ip) New Point(ic2X(ip.col), ir2Y(ip.row))))
            e.Graphics.DrawLine(overPen, ic2X(overlay.Last.col), ir2Y(overlay.Last.row), ic2X(overlay.First.col), ir2Y(overlay.First.row))
        End If

        '-------------------------------------------------------------------BACKGROUND-----------------------------------------------------------

        e.Graphics.FillRectangle(New SolidBrush(SystemColors.Control), New Rectangle(0, 0, Width, 24))                'Top margin of the Panel.
        ' Overlay segments and mirror line ends that run past the 25 to 425 frame are already cut
        ' off by the clip, which also keeps these strips off the labels.
        e.Graphics.FillRectangle(New SolidBrush(SystemColors.Control), New Rectangle(0, 0, 24, Height))               'Left margin of the Panel.
        e.Graphics.FillRectangle(New SolidBrush(SystemColors.Control), New Rectangle(0, 426, Width, Height - 426))    'Bottom margin of the Panel.
        e.Graphics.FillRectangle(New SolidBrush(SystemColors.Control), New Rectangle(Width - 24, 0, 24, Height))     'Right margin of the Panel.

        MyBase.OnPaint(e)
    End Sub
#End Region
#Region "METHODS"
    ''' <summary>
    ''' Always returns the negation: -3 gives 3, 3 gives -3, and 0 stays 0.
    ''' </summary>
    Private Function swapPolarity(ByVal x As Integer) As Integer                                'Used to convert from negative to positive numbers when reflecting.
        If x < 0 Then Return Math.Abs(x) Else Return 0 - x
    End Function

    ''' <summary>
    ''' Grid x to pixel, e.g. ic2X(-2) = colPoints(6) = 175. Below -8 it returns (x + 9) * 25, a
    ''' pixel at or left of the control's edge.
    ''' </summary>
    Private Function ic2X(ByVal x As Integer) As Integer
        ' The fallback equals the array formula 25 + (x + 8) * 25, so pixels stay evenly spaced
        ' before the array's first entry.
        If x + 8 < 0 Then Return (x + 9) * 25 Else Return colPoints(x + 8)
    End Function

    ''' <summary>
    ''' Grid y to pixel, e.g. ir2Y(3) = rowPoints(7) = 200. Above 10 it returns a pixel at or
    ''' above the control's edge, and below -17 (a horizontal mirror at -4 gives down to -18) a
    ''' pixel past the last entry of rowPoints.
    ''' </summary>
    Private Function ir2Y(ByVal y As Integer) As Integer
        ' Inside the range y - 10 is zero or negative, so Math.Abs gives index 10 - y; the
        ' fallback (11 - y) * 25 is the same line as rowPoints(10 - y).
        If y - 10 > 0 OrElse 10 - y > 27 Then Return (0 - (y - 11)) * 25 Else Return rowPoints(Math.Abs(y - 10))
    End Function

    ''' <summary>
    ''' Values match cboLine's item order, which the cast in cboLine_SelectedIndexChanged relies on.
    ''' </summary>
    Private Enum mirrorLine
        horizontal = 1
        vertical = 0
        SWtoNE = 2
        NWtoSE = 3
    End Enum

    ''' <summary>
    ''' Used two ways: stored clicks hold array indices in col and row plus grid coordinates, while
    ''' the reflected lists in OnPaint hold grid coordinates in col and row.
    ''' </summary>
    Private Structure interSectionPoints
        Dim col As Integer                                                                                                                                  'Columns.
        Dim row As Integer                                                                                                                                  'Rows.
        Dim gridCol As Integer                                                                                                                              'Column number on the grid.
        Dim gridRow As Integer                                                                                                                              'Row number on the grid.
    End Structure
#End Region
#Region "SUBS"
    Private Sub ClearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripMenuItem.Click
        ' Invalidate repaints so the dots, outline and reflection disappear together.
        shapePoints.Clear()
        Invalidate()
    End Sub

    Private Sub nudIntersection_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudIntersection.KeyPress
        ' Typed characters are swallowed, so the offset changes through the up/down control and
        ' stays within -4 to 4.
        e.Handled = True
    End Sub

    Private Sub cboLine_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lineOfSymmetry = CType(cboLine.SelectedIndex, mirrorLine)
        ' Recomputes the diagonal end points and repaints, so a newly picked diagonal has its line
        ' ready.
        nudIntersection_ValueChanged(sender, e)
    End Sub

    Private Sub nudIntersection_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The diagonals run across the grid from x = -8 to x = 8. Ends past the grid are cut off by
        ' the clip OnPaint sets.
        Dim m As Integer = Convert.ToInt32(nudIntersection.Value)
        ' For m = 0 this gives (25, 475) to (425, 75); with m = 2 the SW to NE line runs corner to
        ' corner, (25, 425) to (425, 25).
        dStartPointSWtoNE = New Point(ic2X(-8), ir2Y(-8 + m))         'y = x + m
        dEndPointSWtoNE = New Point(ic2X(8), ir2Y(8 + m))
        ' The NW to SE line swaps the y ends; ir2Y(8 + m) reaches 12 at m = 4, which takes ir2Y's
        ' fallback and gives -25.
        dStartPointNWtoSE = New Point(ic2X(-8), ir2Y(8 + m))          'y = -x + m
        dEndPointNWtoSE = New Point(ic2X(8), ir2Y(-8 + m))
        ' OnPaint reads lineOfSymmetry and these points, so the repaint shows the moved line and
        ' reflection.
        Invalidate()
    End Sub
#End Region

End Class
