Imports System.Runtime.InteropServices

''' <summary>
''' PictureBox clipped to the polygon in piecePoints. PointsTo must hold one of the eight compass
''' names in directions, because rotation and label placement both rely on it.
''' </summary>
Public Class piece
    Inherits Windows.Forms.PictureBox

    ''' <summary>
    ''' A negative result means the high bit is set, which means the key is down when the call is
    ''' made.
    ''' </summary>
    Private Function GetAsyncKeyState(ByVal vkey As Integer) As Short
        Return If((Control.ModifierKeys And Keys.Shift) = Keys.Shift, Short.MinValue, 0S)
    End Function
    Const VK_LSHIFT As Integer = &HA0
    Const VK_RSHIFT As Integer = &HA1

    'Point types for the piece's outline path.
    Private pointTypes() As Byte = {1, 1, 1, 1, 1}

    '(N, NE, E, SE, S, SW, W, NW)
    Private directions() As String = {"N", "NE", "E", "SE", "S", "SW", "W", "NW"}

    'Self-explanatory: tracks whether the piece has changed shape to align with the rotational grid.
    Private initialShape As Boolean = True

    Public Property piecePoints() As Point ()

    Public Property lastClicked() As Integer
    Public Property pieceNumber() As Integer
    Public Property PointsTo() As String

    ''' <summary>
    ''' Where the left button went down on the piece: moving the mouse with it held moves the piece
    ''' by the same amount.
    ''' </summary>
    Private dragFrom As Point

    'Rotates arbitrary point by angle theta counterclockwise.
    Private Function Rotate(ByVal p As Point, ByVal theta As Single) As Point

        ' Rotates about the origin, not the piece centre. CInt rounds each result, so repeated
        ' turns drift, e.g. (10,0) by 45 degrees gives (7,7).
        Return New Point ( _
            CInt((p.X * Math.Cos(theta)) - (p.Y * Math.Sin(theta))), _
            CInt((p.Y * Math.Cos(theta)) + (p.X * Math.Sin(theta))) _
            )
    End Function

    'When piece changes shape.
    Public Sub reShape()
        Me.DoubleBuffered = True
        ' The outline is shifted by (-25,-75). Setting initialShape to True tells the paint code
        ' to subtract the same amounts. Every point is joined by a straight line, with one type
        ' taken per point; the last one also closes the figure.
        Me.Region = New Region(New System.Drawing.Drawing2D.GraphicsPath( _
            Array.ConvertAll(piecePoints, _
                Function(p) New Point(p.X - 25, p.Y - 75) _
            ), _
            pointTypes.Take(piecePoints.Count() - 1).Concat({CByte(129)}).ToArray _
        ))
        Me.BackColor = Color.SteelBlue
        initialShape = True
        Me.Invalidate()
    End Sub

    'When piece is repainted.
    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)

        If Me.DesignMode Then Return

        'Fill in a couple of holes in the shape of Giant Doritos
        Dim row As Integer = 0
        ' For each row, marks the first two pixels inside the region and the last two, so the
        ' outline shows. The mark is white while the piece is unselected (Control background) and
        ' black while it is selected.
        While row <= Me.Height
            Dim leftSide As Integer = Array.FindIndex(Enumerable.Range(0, Me.Width).ToArray, Function(x) Me.Region.IsVisible(x, row))
            If leftSide <> -1 Then pe.Graphics.FillRectangle(If(Me.BackColor = SystemColors.Control, Brushes.White, Brushes.Black), New Rectangle(leftSide, row, 2, 1))
            ' Gives an index relative to leftSide. Testing x+2 places the mark on the last two
            ' inside pixels, e.g. a span of 10..40 gives 10+29=39.
            Dim rightSide As Integer = Array.FindIndex(Enumerable.Range(leftSide, Me.Width - (leftSide + 1)).ToArray, Function(x) Not Me.Region.IsVisible(x + 2, row))
            If rightSide <> -1 Then pe.Graphics.FillRectangle(If(Me.BackColor = SystemColors.Control, Brushes.White, Brushes.Black), New Rectangle(leftSide + rightSide, row, 2, 1))
            row += 1
        End While
        ' The same two marks per column, covering top and bottom edges.
        Dim col As Integer = 0
        While col <= Me.Width
            Dim topSide As Integer = Array.FindIndex(Enumerable.Range(0, Me.Height).ToArray, Function(y) Me.Region.IsVisible(col, y))
            If topSide <> -1 Then pe.Graphics.FillRectangle(If(Me.BackColor = SystemColors.Control, Brushes.White, Brushes.Black), New Rectangle(col, topSide, 1, 2))
            Dim bottomSide As Integer = Array.FindIndex(Enumerable.Range(topSide, Me.Height - (topSide + 1)).ToArray, Function(y) Not Me.Region.IsVisible(col, y + 2))
            If bottomSide <> -1 Then pe.Graphics.FillRectangle(If(Me.BackColor = SystemColors.Control, Brushes.White, Brushes.Black), New Rectangle(col, topSide + bottomSide, 1, 2))
            col += 1
        End While

        'Calculate size of current number and its offset in relation to the piece.
        Dim numberSize As SizeF = pe.Graphics.MeasureString(pieceNumber.ToString, Me.Parent.Font)

        'Draw current number in the center of the piece.
        If pieceNumber = 3 Or pieceNumber = 5 Then

            ' Centres the text in the bounding box: a span of 100 with text 20 wide gives 40,
            ' added to the box's minimum corner.
            Dim xCenter As Integer = (piecePoints.Max(Function(p) p.X) - piecePoints.Min(Function(p) p.X) - numberSize.Width) / 2
            Dim yCenter As Integer = (piecePoints.Max(Function(p) p.Y) - piecePoints.Min(Function(p) p.Y) - numberSize.Height) / 2
            Dim offX As Integer = findOffsetX()
            Dim offY As Integer = findOffsetY()

            pe.Graphics.DrawString(pieceNumber.ToString, Me.Parent.Font, If(Me.BackColor = SystemColors.Control, Brushes.White, Brushes.Black), offX + xCenter, offY + yCenter)
        Else
            ' Triangles put the label at a point measured from the apex, then subtract half the
            ' text size to centre it.
            Dim coords As Point = findTriangleOffset()
            coords.X -= numberSize.Width / 2
            coords.Y -= numberSize.Height / 2
            pe.Graphics.DrawString(pieceNumber.ToString, Me.Parent.Font, If(Me.BackColor = SystemColors.Control, Brushes.White, Brushes.Black), If(initialShape, coords.X - 25, coords.X), If(initialShape, coords.Y - 75, coords.Y))
        End If

        MyBase.OnPaint(pe)
    End Sub

    'Center of paintable area for isosceles triangle.
    Private Function findTriangleOffset() As Point
        Dim triangleCenter As Point
        ' Any other value reaches the end of the function and returns an empty Point, (0,0).
        Select Case PointsTo
            Case "N"
                ' Index 1 is used as the apex and indexes 0 and 2 as the long side. Straight
                ' directions move one distance along one axis.
                triangleCenter = New Point(piecePoints(1).X, piecePoints(1).Y + lengthOfHypotenuse())
                Return triangleCenter
            Case "NE"
                triangleCenter = New Point(piecePoints(1).X - lengthOfPartialSides(), piecePoints(1).Y + lengthOfPartialSides())
                Return triangleCenter
            Case "E"
                triangleCenter = New Point(piecePoints(1).X - lengthOfHypotenuse(), piecePoints(1).Y)
                Return triangleCenter
            Case "SE"
                triangleCenter = New Point(piecePoints(1).X - lengthOfPartialSides(), piecePoints(1).Y - lengthOfPartialSides())
                Return triangleCenter
            Case "S"
                triangleCenter = New Point(piecePoints(1).X, piecePoints(1).Y - lengthOfHypotenuse())
                Return triangleCenter
            Case "SW"
                triangleCenter = New Point(piecePoints(1).X + lengthOfPartialSides(), piecePoints(1).Y - lengthOfPartialSides())
                Return triangleCenter
            Case "W"
                triangleCenter = New Point(piecePoints(1).X + lengthOfHypotenuse(), piecePoints(1).Y)
                Return triangleCenter
            Case "NW"
                triangleCenter = New Point(piecePoints(1).X + lengthOfPartialSides(), piecePoints(1).Y + lengthOfPartialSides())
                Return triangleCenter
        End Select
    End Function

    'Offset of paintable area for square.
    'Finds Y offset.
    Private Function findOffsetY() As Integer
        Return piecePoints.Min(Function(p As Point) p.Y) - (If(initialShape, 75, 0))
    End Function

    'Finds X offset.
    Private Function findOffsetX() As Integer
        Return piecePoints.Min(Function(p As Point) p.X) - (If(initialShape, 25, 0))
    End Function

    'Length of Isosceles Triangle Hypotenuse (if H = length of shorter side, and L = length of long (hypotenuse) side L = 3.5H).
    Private Function lengthOfHypotenuse() As Integer
        ' Distance between points 0 and 2, divided by 3.5. For example, 140 gives 40.
        Return measurement.lineLength(piecePoints(0), piecePoints(2)) / 3.5
    End Function

    'Length of Isosceles Triangle Shorter Sides (if H = length of shorter side, and L = length of long (hypotenuse) side L = 3.5H), S (the length of each of the two shorter sides) = Sqrt ((L^2)/2)
    Private Function lengthOfPartialSides() As Integer
        ' d/sqrt(2) on each axis keeps a 45-degree step the same length as a straight one. For
        ' example, 40 gives 28.
        Return Math.Sqrt(Math.Pow(lengthOfHypotenuse(), 2) / 2)
    End Function

    'When piece is clicked: either flip or rotate
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        'Determine if double-click by checking time between clicks (modulo 2^32, as the tick count wraps).
        If ((CLng(Environment.TickCount) - lastClicked) And UInteger.MaxValue) < SystemInformation.DoubleClickTime Then

            Dim originalLocation As Point = Me.Location
            ' Once a rotation has renormalised the points, the minimum is 0,0. Only the first
            ' rotation moves Location by the original minimum, less the region's (25,75) shift.
            Dim offsetLocation As New Point(findOffsetX(), findOffsetY())
            originalLocation.Offset(offsetLocation)

            'Check to see if shift key is pressed. In Windows, when this is true (8000), 
            '    it indicates that the key is currently down. When this is true (0001), 
            '    it  indicates that the key has been pressed at least once after a previous
            '    call to GetAsyncKeyState. This behavior is an attempt to emulate an
            '    asynchronous event-driven input model.
            Dim bShiftDown As Boolean = (GetAsyncKeyState(VK_LSHIFT) < 0) Or (GetAsyncKeyState(VK_RSHIFT) < 0)

            ' 45 degrees is pi/4. Because screen Y points down, a positive angle turns clockwise,
            ' matching PointsTo stepping from N to NE.
            Dim RotationAmount As Single = (Math.PI * (If(bShiftDown, -45, 45))) / 180
            piecePoints = Array.ConvertAll(piecePoints, Function(p) Rotate(p, RotationAmount))

            ' Rotating about the origin can give negative coordinates. Shifting the points so the
            ' minimum becomes 0,0 keeps them inside the client area.
            Dim XOffset As Integer = piecePoints.Min(Function(p) p.X)
            Dim YOffset As Integer = piecePoints.Min(Function(p) p.Y)
            piecePoints = Array.ConvertAll(piecePoints, Function(p) New Point(p.X + (0 - XOffset), p.Y + (0 - YOffset)))

            ' The region no longer carries the (-25,-75) shift, which is why initialShape is
            ' cleared below.
            Me.Region = New Region(New System.Drawing.Drawing2D.GraphicsPath(piecePoints, pointTypes.Take(piecePoints.Count() - 1).Concat({CByte(129)}).ToArray))
            Me.Location = originalLocation

            ' IndexOf gives -1 for an unknown name. With Shift held this becomes NW, otherwise it
            ' becomes N.
            Dim ptIndex As Integer = Array.IndexOf(directions, PointsTo)

            If bShiftDown Then
                If ptIndex <= 0 Then
                    PointsTo = directions.Last
                Else
                    PointsTo = directions(ptIndex - 1)
                End If
            Else
                PointsTo = directions((ptIndex + 1) Mod (directions.Length))
            End If

            If initialShape Then initialShape = False
            Me.Invalidate()
        End If

        ' Set on every press, so a third quick click rotates again.
        lastClicked = Environment.TickCount
        ' Only direct children of the form are deselected.
        For Each x As PictureBox In Me.FindForm.Controls.OfType(Of PictureBox)()
            If x IsNot Me Then x.BackColor = SystemColors.Control
            x.Invalidate()
        Next
        Me.BackColor = Color.FromArgb(192, 255, 192)

        'Provide for dragging.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            For Each x As PictureBox In Me.FindForm.Controls.OfType(Of PictureBox)()
                x.SuspendLayout()
            Next
            Me.BringToFront()
            dragFrom = e.Location
        End If
        For Each x As PictureBox In Me.FindForm.Controls.OfType(Of PictureBox)()
            x.ResumeLayout()
        Next

        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then Me.Location = New Point(Left + e.X - dragFrom.X, Top + e.Y - dragFrom.Y)
        MyBase.OnMouseMove(e)
    End Sub

End Class
