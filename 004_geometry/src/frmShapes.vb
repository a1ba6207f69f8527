''' <summary>
''' The form collects up to ten polygon corners, from left clicks on the canvas or from typed X and
''' Y values, in the shared list pts, and repaints them as an open line with P1, P2 … labels.
''' Calculate needs three or more corners. It passes them to areas.getPolygonArea for the area and
''' its working, then fills Dimensions1 with each side in cm and each corner angle. It then resets
''' the style to sequential and draws the diagram of the polygon. The other styles ignore pts and
''' draw a fixed pentagram or hexagram. Clear empties the list, the area, the table and the diagram.
''' </summary>
Public Class frmShapes
    ' The corners P1, P2, ... in the order they were clicked or typed; dimensions shows ten rows.
    Private pts As New List(Of Point)

    Private Sub frmShapes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim args = Environment.GetCommandLineArgs().Skip(1).ToArray()
        ' Like every part's main form, it ends unless the revision menu's words started it.
        If args.Length = 0 OrElse String.Join(" ", args) <> "Maths Revision V1.0" Then End
        ' Selecting the style here runs showDiagram once with no corners, so the diagram starts
        ' empty.
        cboStyle.SelectedIndex = diagrams.style.sequential
    End Sub

    Private Sub addPoint(ByVal pt As Point)
        ' An eleventh or later corner is dropped, but the canvas is still repainted.
        If pts.Count < 10 Then pts.Add(pt)
        picCanvas.Invalidate()
    End Sub

    Private Sub picCanvas_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCanvas.MouseClick
        If e.Button = MouseButtons.Left Then addPoint(e.Location)
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If IsNumeric(txtX.Text) And IsNumeric(txtY.Text) Then addPoint(New Point(CInt(txtX.Text), CInt(txtY.Text)))
        ' Both boxes are emptied whether or not the values were numbers, so a rejected entry is
        ' simply discarded.
        txtX.Clear()
        txtY.Clear()
        txtX.Focus()
    End Sub

    Private Sub picCanvas_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCanvas.Paint
        ' DrawLines needs at least two points. The line is not closed back to P1 until Calculate
        ' treats the corners as a polygon.
        If pts.Count > 1 Then e.Graphics.DrawLines(New Pen(Color.MidnightBlue, 5), pts.ToArray)
        For i As Integer = 0 To pts.Count - 1
            e.Graphics.DrawString("P" & (i + 1).ToString(), Me.Font, Brushes.MidnightBlue, pts(i))
        Next
    End Sub

    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        ' With fewer than three corners the area, the table and the diagram keep what they showed
        ' before.
        If pts.Count < 3 Then Exit Sub
        Dim gr As Graphics = picCanvas.CreateGraphics()
        Dim area As Decimal
        Dim formula As String = ""
        areas.getPolygonArea(gr, pts.ToArray, area, formula, "Polygon")
        txtArea.Text = formula
        ' Row i holds the side P(i) to P(i+1) in cm and the angle at P(i) between its neighbours.
        Dim args(9, 1) As Decimal
        Dim prev As Point() = PointRotation.rotateRight(pts.ToArray)
        Dim total As Integer = 0
        For i As Integer = 0 To pts.Count - 1
            Dim nxt As Point = pts((i + 1) Mod pts.Count)
            ' The squared pixel distance is converted to cm² and its root is taken, so both DPI
            ' axes apply. At 96 dpi, 100 pixels gives √(10000 × (2.54/96)²) ≈ 2.65 cm.
            args(i, 0) = CDec(Math.Sqrt(unitConverter.pixelsSquaredToCMSquared(gr, CDec((nxt.X - pts(i).X) ^ 2 + (nxt.Y - pts(i).Y) ^ 2))))
            ' Adding 360 before Mod brings a negative difference of the two directions back into
            ' the 0–360 range.
            args(i, 1) = (angles.FindAngle(pts(i), nxt) - angles.FindAngle(pts(i), prev(i)) + 360) Mod 360
            total += CInt(args(i, 1))
        Next
        ' Turning the other way measures the outside angles, which add up to (n + 2) x 180.
        If total > pts.Count * 180 Then
            For i As Integer = 0 To pts.Count - 1
                args(i, 1) = 360 - args(i, 1)
            Next
        End If
        ' The graphics object is kept until here because the DPI conversion in the loop reads it.
        gr.Dispose()
        Dimensions1.sides = pts.Count
        Dimensions1.Update(args)
        cboStyle.SelectedIndex = diagrams.style.sequential
        showDiagram()
    End Sub

    Private Sub cboStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStyle.SelectedIndexChanged
        showDiagram()
    End Sub

    Private Sub showDiagram()
        Dim style As diagrams.style = CType(cboStyle.SelectedIndex, diagrams.style)
        If style = diagrams.style.sequential Then
            picDiagram.Image = If(pts.Count < 3, Nothing, diagrams.drawCurrent(pts.ToArray, style, pts.ToArray)(0))
        Else
            ' The corners of a regular star from the top, closed by repeating the first one.
            Dim n As Integer = If(style = diagrams.style.pentagram, 5, 6)
            ' The array has n + 1 slots. For i = 0 the corner is (54, 6), the top of the 50-pixel
            ' circle around (54, 56).
            Dim star(n) As Point
            For i As Integer = 0 To n
                star(i) = New Point(CInt(54 + 50 * Math.Sin(2 * Math.PI * i / n)), CInt(56 - 50 * Math.Cos(2 * Math.PI * i / n)))
            Next
            picDiagram.Image = diagrams.drawCurrent(star, style)(0)
        End If
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        pts.Clear()
        picCanvas.Invalidate()
        txtArea.Clear()
        ' An all-zero table is passed and the side count is set to 0, so no rows remain shown.
        Dimensions1.Update(New Decimal(9, 1) {})
        Dimensions1.sides = 0
        cboStyle.SelectedIndex = diagrams.style.sequential
        showDiagram()
    End Sub
End Class
