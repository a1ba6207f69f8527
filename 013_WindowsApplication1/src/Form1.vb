''' <summary>
''' Form1 is a tangram-style puzzle: seven custom picture-box pieces cut from a 200-pixel square are
''' placed over a 25-pixel grid, beside the outline of a target shape. The form exits at load unless
''' launched with one exact command-line phrase. Choosing a shape from the menu records it in
''' currentShape, widens the form to fit that outline, and calls initializeShapes to reset every
''' piece. Form1_Paint then draws the grid and the outline for currentShape, so the menu's item
''' order must match the targetShapes order.
''' </summary>
Public Class Form1

    Private Enum targetShapes As Integer
        square
        triangle
        rectangle
        rhombus
        parallelogram
    End Enum

    ''' <summary>
    ''' Points A to D are the corners of the square from (25,75) to (225,275); E, F and G lie on its
    ''' diagonal from D to B, and H and J are the midpoints of its bottom and right edges.
    ''' </summary>
    Public ptA As New Point(25, 75)
    Public ptB As New Point(225, 75)
    Public ptC As New Point(225, 275)
    Public ptD As New Point(25, 275)
    Public ptE As New Point(75, 225)
    Public ptF As New Point(125, 175)
    Public ptG As New Point(175, 125)
    Public ptH As New Point(125, 275)
    Public ptI As New Point(175, 225)
    Public ptJ As New Point(225, 175)

    ''' <summary>
    ''' Sizes are counted in 25-pixel grid cells and indexed by targetShapes. For example, the
    ''' square's 8 by 8 matches its outline from x=11 to 19 and y=3 to 11.
    ''' </summary>
    Private shapes() As Size = {New Size(8, 8), New Size(16, 8), New Size(6, 11), New Size(15, 6), New Size(16, 6)} ' defines the width (x) and height (y) of each shape
    Private currentShape As targetShapes

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim args() As String = Environment.GetCommandLineArgs.Skip(1).ToArray

        ' The process ends unless the arguments, joined with single spaces, equal this exact
        ' phrase.
        If args.Length = 0 OrElse String.Join(" ", args) <> "Maths Revision V1.0" Then
            End
        End If

        DoubleBuffered = True ' to remove flicker
        KeyPreview = True

        ' Load menu:
        Shape1ToolStripMenuItem.PerformClick()

        PictureBox1.lastClicked = Environment.TickCount
        PictureBox2.lastClicked = Environment.TickCount
        PictureBox3.lastClicked = Environment.TickCount
        PictureBox4.lastClicked = Environment.TickCount
        PictureBox5.lastClicked = Environment.TickCount
        PictureBox6.lastClicked = Environment.TickCount
        PictureBox7.lastClicked = Environment.TickCount

    End Sub


    ' moves shapes back to start position and adjusts pointing list:
    Private Sub initializeShapes()
        PictureBox1.Location = New Point(25, 75)
        PictureBox2.Location = New Point(25, 75)
        PictureBox3.Location = New Point(25, 75)
        PictureBox4.Location = New Point(25, 75)
        PictureBox5.Location = New Point(25, 75)
        PictureBox6.Location = New Point(25, 75)
        PictureBox7.Location = New Point(25, 75)

        ' Each piece gets a PointsTo value; pieces 3 and 5 get an empty one.
        PictureBox1.PointsTo = "E"
        PictureBox2.PointsTo = "S"
        PictureBox3.PointsTo = ""
        PictureBox4.PointsTo = "W"
        PictureBox5.PointsTo = ""
        PictureBox6.PointsTo = "N"
        PictureBox7.PointsTo = "SE"

        ' Each outline repeats its first point at the end, so the polygon is closed.
        PictureBox1.piecePoints = {ptA, ptF, ptD, ptA}
        PictureBox2.piecePoints = {ptB, ptF, ptA, ptB}
        PictureBox3.piecePoints = {ptB, ptJ, ptI, ptG, ptB}
        PictureBox4.piecePoints = {ptI, ptF, ptG, ptI}
        PictureBox5.piecePoints = {ptF, ptI, ptH, ptE, ptF}
        PictureBox6.piecePoints = {ptD, ptE, ptH, ptD}
        PictureBox7.piecePoints = {ptJ, ptC, ptH, ptJ}

        PictureBox1.reShape()
        PictureBox2.reShape()
        PictureBox3.reShape()
        PictureBox4.reShape()
        PictureBox5.reShape()
        PictureBox6.reShape()
        PictureBox7.reShape()

    End Sub
   
    Private Sub Form1_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

        ' draw gridlines
        For i As Integer = 0 To Width Step 25
            ' Lines fall every 25 pixels, one grid cell, matching the multiples of 25 used for the
            ' points and outlines.
            e.Graphics.DrawLine(Pens.LightGray, i, 0, i, Height)
        Next

        For i As Integer = 0 To Height Step 25
            e.Graphics.DrawLine(Pens.LightGray, 0, i, Width, i)
        Next

        Select Case currentShape
            Case targetShapes.square
                e.Graphics.DrawLines(Pens.SteelBlue, {New Point(11 * 25, 3 * 25), New Point(19 * 25, 3 * 25), New Point(19 * 25, 11 * 25), New Point(11 * 25, 11 * 25), New Point(11 * 25, 3 * 25)})

            Case targetShapes.triangle
                e.Graphics.DrawLines(Pens.SteelBlue, {New Point(19 * 25, 3 * 25), New Point(27 * 25, 11 * 25), New Point(11 * 25, 11 * 25), New Point(19 * 25, 3 * 25)})

            Case targetShapes.rectangle
                e.Graphics.DrawLines(Pens.SteelBlue, {New Point(11 * 25, 2 * 25), New Point(17 * 25, 2 * 25), New Point(17 * 25, 13 * 25), New Point(11 * 25, 13 * 25), New Point(11 * 25, 2 * 25)})

            Case targetShapes.rhombus
                e.Graphics.DrawLines(Pens.SteelBlue, {New Point(11 * 25, 11 * 25), New Point(16 * 25, 5 * 25), New Point(21 * 25, 5 * 25), New Point(26 * 25, 11 * 25), New Point(11 * 25, 11 * 25)})

            Case targetShapes.parallelogram
                e.Graphics.DrawLines(Pens.SteelBlue, {New Point(16 * 25, 11 * 25), New Point(11 * 25, 5 * 25), New Point(22 * 25, 5 * 25), New Point(27 * 25, 11 * 25), New Point(16 * 25, 11 * 25)})

        End Select


    End Sub

    Private Sub ShapesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Shape1ToolStripMenuItem.Click, Shape2ToolStripMenuItem.Click, Shape3ToolStripMenuItem.Click, Shape4ToolStripMenuItem.Click, Shape5ToolStripMenuItem.Click
        ' Effect: user must choose one shape at a time, so we uncheck all adjacent menu items positioned at the same level

        Dim item As ToolStripMenuItem = sender

        ' A click that leaves the item unchecked, such as clicking the shape already chosen, is
        ' re-checked below, so the selection is not cleared.
        If item.Checked Then

            For Each itm As ToolStripMenuItem In ShapeToolStripMenuItem.DropDownItems
                If itm IsNot sender Then
                    itm.Checked = False ' i.e. uncheck all items except for the one clicked
                End If
            Next

            ' Set current shape
            currentShape = [Enum].Parse(GetType(targetShapes), ShapeToolStripMenuItem.DropDownItems.IndexOf(item).ToString)

            ' The 13 extra cells cover the 11-cell left offset of every outline plus a margin. For
            ' a triangle, (16 + 13) * 25 = 725 pixels, beyond its right edge at 27 * 25 = 675.
            Me.SetClientSizeCore((shapes(currentShape).Width + 13) * 25, ClientSize.Height)

            initializeShapes()

            '  Redraw shapes:
            Invalidate()

        Else
            item.Checked = True
        End If

    End Sub

End Class
