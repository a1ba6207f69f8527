Imports System.Reflection
Imports WindowsApplication1

''' <summary>
''' The pieces are PictureBox-derived `piece` controls, and the tests drive them through raised
''' mouse events and reflection.
''' </summary>
Public Class FormTests

    ''' <summary>The pupil waits longer than a double-click before pressing the piece again.</summary>
    Private Function Later(piece As piece) As piece
        ' Moving lastClicked back by more than the double-click time makes the next click count as
        ' a first click: with a 500 ms setting it becomes now minus 501.
        piece.lastClicked = Environment.TickCount - SystemInformation.DoubleClickTime - 1
        Return piece
    End Function

    ''' <summary>Holds Shift down (or lets it go) as Mono's X11 keyboard reports it to Control.ModifierKeys.</summary>
    Private Sub HoldShift(down As Boolean)
        ' Reflection reaches Mono's X11 keyboard object and its key_state_table array.
        Dim keyboard = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("Keyboard", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim keys As Byte() = keyboard.GetType().GetField("key_state_table", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(keyboard)
        ' &H10 is the Windows virtual-key code for Shift, and its high bit &H80 marks the key as
        ' held.
        keys(&H10) = If(down, &H80, 0)
    End Sub

    ''' <summary>The piece's number is painted well inside the scan lines Mono clips the piece to.</summary>
    Private Function NumberInside(piece As piece) As Boolean
        ' Looks for a dark pixel (brightness below 0.3), at least 4 px from the bitmap's edges,
        ' whose four neighbours 4 px away all lie in the piece's region scans.
        Dim sheet = Pupil.Painted(piece)
        Dim scans = piece.Region.GetRegionScans(New Drawing2D.Matrix())
        Dim inside = Function(x As Integer, y As Integer) scans.Any(Function(r) r.Contains(x, y))
        For x = 4 To sheet.Width - 5
            For y = 4 To sheet.Height - 5
                If sheet.GetPixel(x, y).GetBrightness() < 0.3 AndAlso {-4, 4}.All(Function(d) inside(x + d, y) AndAlso inside(x, y + d)) Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub ShapeMenuChecksOneShapeDrawsItSizesTheWindowAndPutsThePiecesBack()
        Using form = Pupil.Open(New Form1)
            Dim items = form.ShapeToolStripMenuItem.DropDownItems.Cast(Of ToolStripMenuItem).ToArray()
            Dim pieces = {form.PictureBox1, form.PictureBox2, form.PictureBox3, form.PictureBox4, form.PictureBox5, form.PictureBox6, form.PictureBox7}
            ' Width of each shape in 25-pixel cells. The window adds 13 cells: shape 0 gives (8 +
            ' 13) * 25 = 525.
            Dim cells = {8, 16, 6, 15, 16}
            ' The first corner of each shape in grid cells: (11, 3) is pixel (275, 75).
            Dim firstCorner = {New Point(11, 3), New Point(19, 3), New Point(11, 2), New Point(11, 11), New Point(16, 11)}
            ' Shape 0 comes last, so the tiling check below sees the starting layout.
            For Each i In {1, 2, 3, 4, 0}
                ' A single click, then a quick one that makes a double-click, turns PictureBox3,
                ' and the move drags it. The menu click must then undo both.
                Pupil.ClickAt(Later(form.PictureBox3), 180, 60)
                Pupil.ClickAt(form.PictureBox3, 180, 60)
                Pupil.Raise(form.PictureBox3, "MouseMove", New MouseEventArgs(MouseButtons.Left, 0, 230, 90, 0))
                items(i).PerformClick()
                Pupil.Settle()
                Assert.Equal(Enumerable.Range(0, 5).Select(Function(n) n = i), items.Select(Function(item) item.Checked))
                Assert.Equal((cells(i) + 13) * 25, form.ClientSize.Width)
                Dim sheet = Pupil.Painted(form)
                Assert.Equal(Color.SteelBlue.ToArgb(), sheet.GetPixel(firstCorner(i).X * 25, firstCorner(i).Y * 25).ToArgb())
                ' Pixel (375, 75) is steel blue only when shape 0 is drawn.
                Assert.Equal(i = 0, sheet.GetPixel(15 * 25, 3 * 25).ToArgb() = Color.SteelBlue.ToArgb()) ' the square's top edge
                Assert.All(pieces, Sub(p) Assert.Equal(New Point(25, 75), p.Location))
                ' The piece's outline returns to its starting points, closed by repeating B.
                Assert.Equal({form.ptB, form.ptJ, form.ptI, form.ptG, form.ptB}, form.PictureBox3.piecePoints)
                Assert.Equal("", form.PictureBox3.PointsTo)
            Next
            ' The seven pieces tile the 200-pixel start square: each spot in it lies in exactly one
            ' piece's region, read as the scan lines that Mono clips each piece's painting to.
            Dim scans = pieces.Select(Function(p) p.Region.GetRegionScans(New Drawing2D.Matrix())).ToArray()
            ' 1600 spots on a 40 by 40 grid, 5 px apart, from (2, 4) to (197, 199). Every piece
            ' sits at (25, 75), so their local scans share one origin.
            Dim spots = Enumerable.Range(0, 1600).Select(Function(n) New Point(2 + 5 * (n Mod 40), 4 + 5 * (n \ 40)))
            Assert.All(spots, Sub(spot) Assert.Single(scans, Function(rects) rects.Any(Function(r) r.Contains(spot))))
            items(0).PerformClick() ' clicking the checked shape keeps it checked
            Assert.True(items(0).Checked)
        End Using
    End Sub

    <Fact>
    Public Sub DraggingAPieceMovesItWithTheMouseAndBringsItToFront()
        Using form = Pupil.Open(New Form1)
            Dim piece = Later(form.PictureBox5)
            ' The drag goes from (100, 150) to (160, 120), a move of (+60, -30): from (25, 75) the
            ' piece ends at (85, 45).
            Pupil.Raise(piece, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 100, 150, 0))
            Pupil.Raise(piece, "MouseMove", New MouseEventArgs(MouseButtons.Left, 0, 160, 120, 0))
            Pupil.Raise(piece, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 160, 120, 0))
            Assert.Equal(New Point(85, 45), piece.Location)
            ' Child index 0 is the front of the form's z-order.
            Assert.Equal(0, form.Controls.GetChildIndex(piece))
            ' A move with no button held does not drag.
            Pupil.Raise(piece, "MouseMove", New MouseEventArgs(MouseButtons.None, 0, 10, 10, 0))
            Assert.Equal(New Point(85, 45), piece.Location)
        End Using
    End Sub

    <Fact>
    Public Sub ClickSelectsAPieceAndDoubleClickTurnsIt45DegreesShiftAnticlockwise()
        Using form = Pupil.Open(New Form1)
            Dim seven = Later(form.PictureBox7)
            ' The region's bounds are in the piece's own coordinates, and offsetting them by
            ' Location gives the area it covers on the form.
            Dim covered = Function()
                              Dim box = seven.Region.GetBounds(seven.CreateGraphics())
                              box.Offset(seven.Location)
                              Return box
                          End Function
            Dim start = covered()
            Assert.True(NumberInside(seven))
            ' A single click selects the piece: light green back colour, with every other piece
            ' back to the Control colour.
            Pupil.ClickAt(seven, 170, 170)
            Assert.Equal("SE", seven.PointsTo)
            Assert.Equal(Color.FromArgb(192, 255, 192), seven.BackColor)
            Assert.All({form.PictureBox1, form.PictureBox2, form.PictureBox3, form.PictureBox4, form.PictureBox5, form.PictureBox6}, Sub(p) Assert.Equal(SystemColors.Control, p.BackColor))

            ' A second click within the double-click time turns the piece 45 degrees clockwise,
            ' from SE to S. 141 is 100 * √2 rounded, the hypotenuse now lying flat.
            Pupil.ClickAt(seven, 170, 170)
            Assert.Equal("S", seven.PointsTo)
            Assert.Equal({New Point(141, 0), New Point(71, 71), New Point(0, 0), New Point(141, 0)}, seven.piecePoints)
            Assert.True(NumberInside(seven))

            ' Resetting lastClicked makes the next two clicks a fresh double-click rather than a
            ' continuation of the last one.
            Later(seven)
            HoldShift(True)
            Try
                Pupil.ClickAt(seven, 70, 20)
                Pupil.ClickAt(seven, 70, 20)
            Finally
                ' Shift is released even if a click throws, so later code never sees it held.
                HoldShift(False)
            End Try
            Assert.Equal("SE", seven.PointsTo)
            Assert.Equal({New Point(100, 0), New Point(100, 100), New Point(0, 100), New Point(100, 0)}, seven.piecePoints)
            Assert.Equal(start, covered()) ' turned and turned back, it lies where it lay
            Assert.True(NumberInside(seven))
        End Using
    End Sub

End Class
