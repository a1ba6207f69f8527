''' <summary>
''' Lets the user click grid intersections to build a polygon, and draws it with a copy turned a
''' quarter, half or three-quarter turn about a chosen centre. OnMouseMove snaps the pointer to a
''' 25-pixel lattice by showing the hand cursor. OnMouseDown toggles a point in shapePoints only
''' while that cursor is shown. OnPaint reads shapePoints, the centre spinners and the degrees
''' string to draw the red original, the blue dashed rotation and a green centre mark. Control
''' changes and the Clear menu item only update state and call Invalidate, so all drawing happens in
''' OnPaint.
''' </summary>
Public Class Rotation

	''' <summary>
	''' col and row index colPoints and rowPoints, while gridCol and gridRow give the same point in
	''' axis units with the origin at indexes 8 and 10. Rotated entries reuse col and row to hold
	''' axis units instead.
	''' </summary>
	Private Structure interSectionPoints
		Dim col As Integer
		Dim row As Integer
		Dim gridCol As Integer
		Dim gridRow As Integer
	End Structure

	''' <summary>
	''' Pixel position of each lattice line: index i sits at 25 + 25 * i, so indexes 0 to 27 cover
	''' 25 to 700, well past the 400-pixel plot.
	''' </summary>
	Dim rowPoints(27) As Integer
	Dim colPoints(27) As Integer
	''' <summary>
	''' Points in click order, which is also the order in which the outline is joined.
	''' </summary>
	Dim shapePoints As New List(Of interSectionPoints)
	''' <summary>
	''' Sign plus angle text such as "-90", matched literally by the Select Case in OnPaint, so it
	''' must be rebuilt whenever the sign label or the angle changes.
	''' </summary>
	Dim degrees As String

	Public Sub New()
		' This call is required by the Windows Form Designer.
		InitializeComponent()

		Me.DoubleBuffered = True

		' creates the gridpoints
		For i = 0 To 27
			colPoints(i) = 25 + (i * 25)
		Next

		For i = 0 To 27
			rowPoints(i) = 25 + (i * 25)
		Next

		degrees = lblPolarity.Text + nudAngle.Value.ToString

		Me.Controls.Add(Panel1)
		' Places the panel below the plot, whose bottom edge is at pixel 425.
		Panel1.SetBounds(25, 458, Panel1.Width, Panel1.Height, BoundsSpecified.Location)

		' The Clear menu stays disabled until a point exists, and OnMouseDown re-enables it.
		ContextMenuStrip1.Enabled = False
		Me.ContextMenuStrip = ContextMenuStrip1
		Me.Dock = DockStyle.Fill
	End Sub

	'mouse pointers
	Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
		' A hit needs both coordinates within 2 pixels of a lattice line, and the 427 limit keeps
		' the hand cursor inside the visible plot. A hit beyond that limit leaves the cursor as it
		' was.
		If rowPoints.Any(Function(x) e.Y >= x - 2 And e.Y <= x + 2) _
				AndAlso colPoints.Any(Function(x) e.X >= x - 2 And e.X <= x + 2) Then
			If e.X <= 427 And e.Y <= 427 Then
				Me.Cursor = Cursors.Hand
			End If
		Else
			Me.Cursor = Cursors.Default
		End If
		MyBase.OnMouseMove(e)
	End Sub

	Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
		' Right clicks are left to the context menu and never add points.
		If e.Button = Windows.Forms.MouseButtons.Right Then
			Exit Sub
		End If

		' The hand cursor set in OnMouseMove serves as the hit test.
		If Me.Cursor = Cursors.Hand Then
			Dim col = colPoints.FirstOrDefault(Function(x) e.X >= x - 2 And e.X <= x + 2)
			Dim row = rowPoints.FirstOrDefault(Function(x) e.Y >= x - 2 And e.Y <= x + 2)

			' FirstOrDefault gives 0 when nothing matches, and no lattice position is 0, so
			' comparing with Nothing detects a miss.
			If col = Nothing Then
				Exit Sub
			ElseIf row = Nothing Then
				Exit Sub
			Else
				Dim interSection As New interSectionPoints
				interSection.col = Array.IndexOf(colPoints, col)
				interSection.row = Array.IndexOf(rowPoints, row)
				' Index 8 is pixel 225, the y-axis, and index 10 is pixel 275, the x-axis. A click
				' at (275, 200) gives indexes 10 and 7, so gridCol 2 and gridRow 3.
				interSection.gridCol = interSection.col - 8
				interSection.gridRow = 10 - interSection.row
				' Structures compare by value, so clicking an existing point removes it rather
				' than adding a duplicate.
				If Not shapePoints.Contains(interSection) Then
					shapePoints.Add(interSection)
				Else
					shapePoints.Remove(interSection)
				End If
				Me.Invalidate()
				ContextMenuStrip1.Enabled = (shapePoints.Count > 0)
			End If
		End If

		MyBase.OnMouseDown(e)
	End Sub

	Protected Overrides Sub OnPaint(e As PaintEventArgs)
		'Drawing layers
		e.Graphics.DrawRectangle(Pens.LightGray, New Rectangle(25, 25, 400, 400))

		For i = 50 To 400 Step 25 'x-axis 
			e.Graphics.DrawLine(Pens.LightGray, i, 25, i, 425)
		Next

		For i = 50 To 400 Step 25 'y-axis
			e.Graphics.DrawLine(Pens.LightGray, 25, i, 425, i)
		Next

		' Axes sit at x = 0 on pixel 225 and y = 0 on pixel 275, matching the offsets used in
		' OnMouseDown.
		e.Graphics.DrawLine(Pens.Black, 225, 25, 225, 425)
		e.Graphics.DrawLine(Pens.Black, 25, 275, 425, 275)


		'adds labels
		For i = -8 To 8
			' Each label is right-aligned to its lattice line by subtracting its measured width.
			Dim labelLength As Integer = e.Graphics.MeasureString(i.ToString, New Font(Font.FontFamily, 7)).Width
			e.Graphics.DrawString(i.ToString, New Font(Font.FontFamily, 7), Brushes.Black, (25 + (((i + 8) * 25)) - labelLength), 276)
		Next

		For i = -6 To 10
			Dim labelLength As Integer = e.Graphics.MeasureString(i.ToString, New Font(Font.FontFamily, 7)).Width
			e.Graphics.DrawString(i.ToString, New Font(Font.FontFamily, 7), Brushes.Black, 225 - labelLength, 426 - ((i + 6) * 25))
		Next

		e.Graphics.DrawString("x", New Font(Font.FontFamily, 7), Brushes.Black, 432, 268)
		e.Graphics.DrawString("y", New Font(Font.FontFamily, 7), Brushes.Black, 222, 8)
		' From here on paint stays within the plot and its 1 px rim, so the labels in the margins
		' are kept.
		e.Graphics.SetClip(New Rectangle(24, 24, 403, 403))

		'draws the shape
		Dim roX As Integer = Convert.ToInt32(nudXCentre.Value)
		Dim roY As Integer = Convert.ToInt32(nudYCentre.Value)

		' With fewer than three points there is no polygon, so the points are shown as dots.
		If shapePoints.Count < 3 Then
			For Each SP In shapePoints
				e.Graphics.FillEllipse(Brushes.Red, (New Rectangle(colPoints(SP.col) - 2, rowPoints(SP.row) - 2, 5, 5)))
			Next
		End If
		If shapePoints.Count >= 3 Then
			' DrawLines leaves the outline open, so the closing edge from the last point to the
			' first is drawn separately.
			e.Graphics.DrawLines(New Pen(Color.Red, 3), Array.ConvertAll(shapePoints.ToArray, Function(ip) _
								  New Point(colPoints(ip.col), rowPoints(ip.row))))
			e.Graphics.DrawLine(New Pen(Color.Red, 3), colPoints(shapePoints.Last.col), rowPoints(shapePoints.Last.row), _
								colPoints(shapePoints.First.col), rowPoints(shapePoints.First.row))
		End If

		'place ic, ir into list
		Dim rotatedList As List(Of interSectionPoints) = Nothing
		'list is edited in switch as editing a variable that is passed ByVal in the enum doesn't work. enum variable equals ic, ir
		Select Case degrees
			' Each case shifts the point so the centre becomes the origin, rotates it, then shifts
			' it back. With offset dx, dy, -90 maps to (dy, -dx): point (2, 3) about centre (1, 1)
			' has offset (1, 2), rotates to (2, -1) and ends at (3, 0).
			Case "-90", "+270"
				rotatedList = New List(Of interSectionPoints)(Array.ConvertAll(shapePoints.ToArray(), Function(ip) _
																			   New interSectionPoints With _
																		 {.col = ip.gridRow - roY, _
																		  .row = 0 - (ip.gridCol - roX)}))
				rotatedList = New List(Of interSectionPoints)(Array.ConvertAll(rotatedList.ToArray, Function(ip) _
																			  New interSectionPoints With _
																		 {.col = ip.col + roX, _
																		.row = ip.row + roY}))
			' Half turn: (dx, dy) becomes (-dx, -dy).
			Case "-180", "+180"
				rotatedList = New List(Of interSectionPoints)(Array.ConvertAll(shapePoints.ToArray(), Function(ip) _
																			   New interSectionPoints With _
																		 {.col = 0 - (ip.gridCol - roX), _
																		  .row = 0 - (ip.gridRow - roY)}))
				rotatedList = New List(Of interSectionPoints)(Array.ConvertAll(rotatedList.ToArray, Function(ip) _
																			  New interSectionPoints With _
																		 {.col = ip.col + roX, _
																		  .row = ip.row + roY}))
			' Quarter turn the other way: (dx, dy) becomes (-dy, dx).
			Case "-270", "+90"
				rotatedList = New List(Of interSectionPoints)(Array.ConvertAll(shapePoints.ToArray(), Function(ip) _
																			   New interSectionPoints With _
																		 {.col = 0 - (ip.gridRow - roY), _
																		  .row = ip.gridCol - roX}))
				rotatedList = New List(Of interSectionPoints)(Array.ConvertAll(rotatedList.ToArray, Function(ip) _
																			  New interSectionPoints With _
																		 {.col = ip.col + roX, _
																		  .row = ip.row + roY}))
		End Select

		Dim dashPen = New Pen(Color.Blue, 2)
		dashPen.DashStyle = Drawing2D.DashStyle.Dash
		' The rotated values are in axis units, so ic2X and ir2Y convert them to pixels.
		If rotatedList.Count >= 3 Then
			e.Graphics.DrawLines(dashPen, Array.ConvertAll(rotatedList.ToArray, Function(ip) _
													  New Point(ic2X(ip.col), ir2Y(ip.row))))
			e.Graphics.DrawLine(dashPen, ic2X(rotatedList.Last.col), ir2Y(rotatedList.Last.row), _
								ic2X(rotatedList.First.col), ir2Y(rotatedList.First.row))
		End If

		'draw exes 
		e.Graphics.DrawLine(New Pen(Color.LimeGreen, 2), _
							ic2X(Convert.ToInt32(nudXCentre.Value)) - 8, _
							ir2Y(Convert.ToInt32(nudYCentre.Value)), _
							ic2X(Convert.ToInt32(nudXCentre.Value)) + 8, _
							ir2Y(Convert.ToInt32(nudYCentre.Value)))

		e.Graphics.DrawLine(New Pen(Color.LimeGreen, 2), _
							ic2X(Convert.ToInt32(nudXCentre.Value)), _
							ir2Y(Convert.ToInt32(nudYCentre.Value)) - 8, _
							ic2X(Convert.ToInt32(nudXCentre.Value)), _
							ir2Y(Convert.ToInt32(nudYCentre.Value)) + 8)

		'clears rectangle
		e.Graphics.FillRectangle(New SolidBrush(SystemColors.Control), New Rectangle(0, 0, Me.Width, 24))
		' Any part of the rotated image outside the grid is already cut off by the clip, which
		' also keeps these fills off the labels.
		e.Graphics.FillRectangle(New SolidBrush(SystemColors.Control), New Rectangle(0, 0, 24, Me.Height))
		e.Graphics.FillRectangle(New SolidBrush(SystemColors.Control), New Rectangle(0, 426, Me.Width, Me.Height - 426))
		e.Graphics.FillRectangle(New SolidBrush(SystemColors.Control), New Rectangle(Me.Width - 24, 0, 24, Me.Height))
		MyBase.OnPaint(e)
	End Sub

	''' <summary>
	''' Returns the negation of x, and zero stays zero.
	''' </summary>
	Private Function swapPolarity(x As Integer) As Integer
		Return If(x < 0, Math.Abs(x), 0 - x)
	End Function

	' Rotated points reach x from -24 to 24 and y from -22 to 26, so indexes outside the 28
	' entries, on either side, are turned into pixels directly.
	Private Function ic2X(x As Integer) As Integer
		' Both branches give 225 + 25 * x. For x = 2, colPoints(10) and (2 + 9) * 25 both give
		' 275.
		Return If(x + 8 < 0 OrElse x + 8 > 27, (x + 9) * 25, colPoints(x + 8))
	End Function

	Private Function ir2Y(y As Integer) As Integer
		' Both branches give 275 - 25 * y. For y = 3 that is rowPoints(7) = 200, and for y = 12
		' the direct form gives -25.
		Return If(y - 10 > 0 OrElse 10 - y > 27, (0 - (y - 11)) * 25, rowPoints(Math.Abs(y - 10)))
	End Function


	Private Sub Label6_Click(sender As System.Object, e As System.EventArgs) Handles lblPolarity.Click
		' Flips the sign, then rebuilds degrees so that OnPaint picks the matching rotation case.
		If lblPolarity.Text = "-" Then
			lblPolarity.Text = "+"
		Else
			lblPolarity.Text = "-"
		End If

		degrees = lblPolarity.Text + nudAngle.Value.ToString
		Me.Invalidate()
	End Sub

	Private Sub nudAngle_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudAngle.ValueChanged
		' Combines the current sign with the new angle in the same form that the Select Case in
		' OnPaint expects.
		degrees = lblPolarity.Text + nudAngle.Value.ToString
		Me.Invalidate()
	End Sub

	Private Sub nudXCentre_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudXCentre.ValueChanged
		Me.Invalidate()
	End Sub

	Private Sub nudYCentre_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudYCentre.ValueChanged
		Me.Invalidate()
	End Sub

	Private Sub ClearToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ClearToolStripMenuItem.Click
		' Only the points are cleared, so the repaint shows the grid and the centre mark.
		shapePoints.Clear()
		Me.Invalidate()
	End Sub

	Private Sub NumericUpDowns_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles nudXCentre.KeyPress, nudAngle.KeyPress, nudYCentre.KeyPress
		' Marking every key as handled keeps typed characters out of the spinners.
		e.Handled = True
	End Sub

End Class
