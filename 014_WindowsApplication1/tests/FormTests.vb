Imports WindowsApplication1

''' <summary>
''' Each test drives one transformation panel with grid clicks and checks the painted result near
''' grid points.
''' </summary>
Public Class FormTests

    ''' <summary>Opens the program and picks a Type menu item, as a pupil would.</summary>
    Private Function Open(item As Func(Of Form1, ToolStripMenuItem)) As Form1
        Dim form = Pupil.Open(New Form1)
        item(form).PerformClick()
        Pupil.Settle()
        Return form
    End Function

    ''' <summary>Moves the mouse onto grid point (x, y) (the hand cursor shows) and clicks it.</summary>
    Private Sub ClickPoint(panel As Panel, ParamArray points As Integer())
        For i = 0 To points.Length - 1 Step 2
            ' Grid point (0, 0) is pixel (225, 275), with 25 px per unit and y growing upward: (1,
            ' 1) is (250, 250). The click lands 1 px to the right of the point.
            Dim px = 225 + 25 * points(i), py = 275 - 25 * points(i + 1)
            Pupil.Raise(panel, "MouseMove", New MouseEventArgs(MouseButtons.None, 0, px + 1, py, 0))
            Pupil.ClickAt(panel, px + 1, py)
        Next
    End Sub

    ''' <summary>Whether a pixel strong in the colour's main channel (the red shape, green line, blue image) lies within 2 px of grid point (x, y).</summary>
    Private Function Seen(bmp As Bitmap, colour As Color, x As Double, y As Double) As Boolean
        ' Checks a 5 by 5 box around the point. A pixel matches when each channel's being above
        ' 150 agrees with the colour's: for blue, R and G are at most 150 and B is above it.
        Dim px = CInt(225 + 25 * x), py = CInt(275 - 25 * y)
        For i = px - 2 To px + 2
            For j = py - 2 To py + 2
                Dim c = bmp.GetPixel(i, j)
                If {c.R, c.G, c.B}.Select(Function(v, k) (v > 150) = ({colour.R, colour.G, colour.B}(k) > 150)).All(Function(ok) ok) Then Return True
            Next
        Next
        Return False
    End Function

    ''' <summary>Whether the blue image passes every grid point (x, y) given.</summary>
    Private Function Blue(panel As Panel, ParamArray points As Double()) As Boolean
        Dim bmp = Pupil.Painted(panel)
        ' The coordinates come in (x, y) pairs, and every pair must be seen.
        Return Enumerable.Range(0, points.Length \ 2).All(Function(i) Seen(bmp, Color.Blue, points(2 * i), points(2 * i + 1)))
    End Function

    <Fact>
    Public Sub TypeMenuBringsEachPanelForwardAndFileExitEnds()
        ' The loop ends on Rotation again, so each item is checked after another one has been
        ' chosen.
        Dim form = Open(Function(f) f.RotationToolStripMenuItem)
        For Each pair In {Tuple.Create(Of ToolStripMenuItem, Control)(form.ReflectionToolStripMenuItem, form.Reflection1),
                          Tuple.Create(Of ToolStripMenuItem, Control)(form.EnlargementToolStripMenuItem, form.Enlargement1),
                          Tuple.Create(Of ToolStripMenuItem, Control)(form.TranslationToolStripMenuItem, form.Translation1),
                          Tuple.Create(Of ToolStripMenuItem, Control)(form.RotationToolStripMenuItem, form.Rotation1)}
            pair.Item1.PerformClick()
            Pupil.Settle()
            ' The title is built from the panel's type name.
            Assert.Equal("Transformations - " & pair.Item2.GetType().Name, form.Text)
            Assert.Equal(0, form.Controls.GetChildIndex(pair.Item2))
            Assert.Equal({pair.Item1}, form.TypeToolStripMenuItem.DropDownItems.Cast(Of ToolStripMenuItem).Where(Function(i) i.Checked))
        Next
        form.ExitToolStripMenuItem.PerformClick()
        Pupil.Settle()
        ' Exit may either dispose the form or hide it.
        Assert.True(form.IsDisposed OrElse Not form.Visible)
    End Sub

    <Fact>
    Public Sub GridClicksAddAndRemovePointsThreeMakeTheShapeAndClearEmptiesIt()
        Using form = Open(Function(f) f.RotationToolStripMenuItem)
            For Each panel As Panel In {form.Rotation1, form.Reflection1, form.Enlargement1, form.Translation1}
                panel.BringToFront()
                ClickPoint(panel, 1, 1, 5, 1)
                ' (3, 1) is the middle of the edge from (1, 1) to (5, 1), so it is red only once a
                ' shape is drawn.
                Assert.False(Seen(Pupil.Painted(panel), Color.Red, 3, 1))    'two points are only dots
                Assert.True(panel.ContextMenuStrip.Enabled)
                ClickPoint(panel, 1, 4)
                Assert.True(Seen(Pupil.Painted(panel), Color.Red, 3, 1))     'three join into the red shape
                ClickPoint(panel, 5, 1)
                Assert.False(Seen(Pupil.Painted(panel), Color.Red, 3, 1))    'a second click removes the point
                ' Pixel (237, 262) is grid (0.48, 0.52), midway between gridlines.
                Pupil.Raise(panel, "MouseMove", New MouseEventArgs(MouseButtons.None, 0, 237, 262, 0))
                Assert.Equal(Cursors.Default, panel.Cursor)            'between gridlines: no hand, no point
                ' (5, 1) is put back, so Clear has three points and a shape to remove.
                ClickPoint(panel, 5, 1)
                panel.ContextMenuStrip.Items(0).PerformClick()
                Pupil.Settle()
                Dim bmp = Pupil.Painted(panel)
                Assert.False(Seen(bmp, Color.Red, 1, 1) OrElse Seen(bmp, Color.Red, 5, 1) OrElse Seen(bmp, Color.Red, 1, 4))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub RotationTurnsTheShapeAboutTheCentreByEachAngleAndSign()
        Using form = Open(Function(f) f.RotationToolStripMenuItem)
            Dim r = form.Rotation1
            ClickPoint(r, 1, 1, 4, 1, 4, 3)
            ' Turning -90 about the origin maps (x, y) to (y, -x): (1, 1), (4, 1) and (4, 3)
            ' become (1, -1), (1, -4) and (3, -4).
            Assert.True(Blue(r, 1, -1, 1, -4, 3, -4))                  '-90 about (0, 0): clockwise
            r.nudXCentre.UpButton() : r.nudYCentre.UpButton()
            ' About (1, 1) the offsets (3, 0) and (3, 2) become (0, -3) and (2, -3), which lands
            ' on (1, -2) and (3, -2).
            Assert.True(Blue(r, 1, -2, 3, -2))                         '-90 about (1, 1)
            r.nudAngle.UpButton()
            Assert.True(Blue(r, -2, 1, -2, -1))                        '-180
            r.nudAngle.UpButton()
            Assert.True(Blue(r, 1, 4, -1, 4))                          '-270, a quarter turn anticlockwise
            ' Clicking the sign label switches it to +, and +270 gives the same image as -90.
            Pupil.Raise(r.lblPolarity, "Click", EventArgs.Empty)
            Assert.Equal("+", r.lblPolarity.Text)
            Assert.True(Blue(r, 1, -2, 3, -2))                         '+270
            ' Two steps down from 270 return to 90, with the sign still +.
            r.nudAngle.DownButton() : r.nudAngle.DownButton()
            Assert.True(Blue(r, 1, 4, -1, 4))                          '+90
            r.ContextMenuStrip.Items(0).PerformClick()
            ClickPoint(r, 2, -6, 2, 10, 3, -6)
            r.nudXCentre.Value = 4 : r.nudYCentre.Value = -6
            ' The sign goes back to -, and the angle is 90 again after the steps down.
            Pupil.Raise(r.lblPolarity, "Click", EventArgs.Empty)
            ' (2, -6) is offset (-2, 0) from the centre, and (0, 2) after the turn, so it lands on
            ' (4, -4). (3, -6) lands on (4, -5).
            Assert.True(Blue(r, 4, -4, 4, -5))                         '-90 about (4, -6): (2, 10) lands on (20, -4)
            r.nudAngle.UpButton()
            ' At -180 the offsets flip sign: (2, -6) goes to (6, -6) and (3, -6) to (5, -6).
            Assert.True(Blue(r, 6, -6, 5, -6))                         '-180: (2, 10) lands on (6, -22)
        End Using
    End Sub

    <Fact>
    Public Sub ReflectionMirrorsTheShapeInEachLineAtTheIntercept()
        Using form = Open(Function(f) f.ReflectionToolStripMenuItem)
            Dim r = form.Reflection1
            ClickPoint(r, 2, 5, 4, 5, 2, 7)
            Assert.True(Blue(r, -2, 5, -4, 5, -2, 7))                  'x = 0
            r.nudIntersection.UpButton()
            ' Mirroring in x = 1 maps x to 2 - x.
            Assert.True(Blue(r, 0, 5, -2, 5, 0, 7))                    'x = 1
            r.cboLine.SelectedIndex = 1
            ' Mirroring in y = 1 maps y to 2 - y: (2, 5) goes to (2, -3).
            Assert.True(Blue(r, 2, -3, 4, -3, 2, -5))                  'y = 1
            r.cboLine.SelectedIndex = 2
            ' Mirroring in y = x + 1 maps (x, y) to (y - 1, x + 1).
            Assert.True(Blue(r, 4, 3, 4, 5, 6, 3))                     'y = x + 1: (2, 5) lands on (4, 3)
            r.cboLine.SelectedIndex = 3
            ' Mirroring in y = -x + 1 maps (x, y) to (1 - y, 1 - x): (2, 5) goes to (-4, -1).
            Assert.True(Blue(r, -4, -1, -4, -3, -6, -1))               'y = -x + 1
            ' Two steps down move the intercept from 1 to -1.
            r.nudIntersection.DownButton() : r.nudIntersection.DownButton()
            Dim bmp = Pupil.Painted(r)                                          'the mirror line y = -x - 1 in green
            Assert.True({-7, -3, 0, 3, 5}.All(Function(x) Seen(bmp, Color.Lime, x, -x - 1)))
            ' In y = -x - 1, (x, y) goes to (-1 - y, -1 - x): (2, 5) lands on (-6, -3).
            Assert.True(Blue(r, -6, -3, -6, -5, -8, -3))
            r.ContextMenuStrip.Items(0).PerformClick()
            ClickPoint(r, 2, 10, 2, -2, 4, -2)
            r.cboLine.SelectedIndex = 1 : r.nudIntersection.Value = -4
            ' In y = -4, y goes to -8 - y: (2, -2) lands on (2, -6).
            Assert.True(Blue(r, 2, -6, 4, -6))                         'y = -4: (2, 10) lands on (2, -18)
        End Using
    End Sub

    <Fact>
    Public Sub EnlargementScalesFromTheCentreAndANegativeSignTurnsItOver()
        Using form = Open(Function(f) f.EnlargementToolStripMenuItem)
            Dim en = form.Enlargement1
            ClickPoint(en, 1, 1, 3, 1, 3, 2, 1, 2)
            ' Nine steps up bring the scale to 2.
            For i = 1 To 9 : en.nudScale.UpButton() : Next
            Assert.Equal(2D, en.nudScale.Value)
            ' Scaling by 2 about (0, 0) doubles each coordinate: (3, 2) goes to (6, 4).
            Assert.True(Blue(en, 2, 2, 6, 2, 6, 4, 2, 4))
            en.nudXPosition.UpButton()
            Pupil.Raise(en.lblPolarity, "Click", EventArgs.Empty)
            Assert.Equal("-", en.lblPolarity.Text)
            ' Each point goes to centre + k × (point - centre): with centre (1, 0) and k = -2, (3,
            ' 1) becomes (1, 0) + (-4, -2) = (-3, -2).
            Assert.True(Blue(en, 1, -2, -3, -2, -3, -4, 1, -4))        '-2 from (1, 0)
            en.ContextMenuStrip.Items(0).PerformClick()
            ClickPoint(en, 0, 4, 2, 1, 0, 1)
            en.nudXPosition.Value = 0
            ' This second click turns the sign back to +, so the scale is 2 about (0, 0).
            Pupil.Raise(en.lblPolarity, "Click", EventArgs.Empty)
            Dim bmp = Pupil.Painted(en)                                'the edge above the centre runs up the y axis
            ' (0, 4) and (0, 1) go to (0, 8) and (0, 2). Grid x = -0.2 is pixel 220, so the box
            ' searched ends 3 px left of the axis.
            Assert.True(Blue(en, 0, 8, 4, 2, 0, 2) AndAlso Not Seen(bmp, Color.Blue, -0.2, 5))
        End Using
    End Sub

    <Fact>
    Public Sub TranslationMovesTheShapeAndAnImageOffTheGridKeepsItsEdges()
        Using form = Open(Function(f) f.TranslationToolStripMenuItem)
            Dim t = form.Translation1
            Dim bmp = Pupil.Painted(t)                                 'the y axis name and the -6 label show
            Assert.True({New Rectangle(222, 8, 10, 12), New Rectangle(205, 427, 20, 10)}.All(Function(box) Enumerable.Range(box.X, box.Width).Any(Function(i) Enumerable.Range(box.Y, box.Height).Any(Function(j) bmp.GetPixel(i, j).GetBrightness() < 0.5))))
            ClickPoint(t, 1, 1, 3, 1, 1, 3)
            For i = 1 To 3 : t.nudXPosition.DownButton() : Next
            t.nudYPosition.UpButton() : t.nudYPosition.UpButton()
            ' The X offset goes down three and the Y offset up two, so (x, y) moves by (-3, +2):
            ' (1, 3) lands on (-2, 5).
            Assert.True(Blue(t, -2, 3, 0, 3, -2, 5))
            Pupil.Raise(t, "MouseMove", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 0))
            t.ContextMenuStrip.Items(0).PerformClick()
            ClickPoint(t, 3, 7, 5, 7, 5, 9)
            ' (5, 9) moves to (2, 11). (0.88, 9.88) lies on the line from (0, 9) to (2, 11), so
            ' that edge still runs toward the point beyond the grid.
            Assert.True(Blue(t, 0, 9, 0.88, 9.88, 2, 9))               '(2, 11) is off the grid, its edges run true
            ' Clicking the same three points again removes them.
            ClickPoint(t, 3, 7, 5, 7, 5, 9)
            ClickPoint(t, -1, 1, -3, -1, -1, -1)
            t.nudXPosition.Value = -6 : t.nudYPosition.Value = 0
            ' With an offset of (-6, 0), (-3, -1) goes to (-9, -1). (-7.88, 0.12) lies on the line
            ' from (-7, 1) toward it.
            Assert.True(Blue(t, -7, 1, -7.88, 0.12, -7, -1))           '(-9, -1) is off the grid
        End Using
    End Sub

End Class
