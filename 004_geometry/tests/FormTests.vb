Imports geometry

Public Class FormTests

    ''' <summary>
    ''' The arguments are taken in pairs as x, y, and the form is returned so that the calls can be
    ''' chained.
    ''' </summary>
    Private Function Corners(form As frmShapes, ParamArray xy As Integer()) As frmShapes
        For i = 0 To xy.Length - 1 Step 2
            Pupil.ClickAt(form.picCanvas, xy(i), xy(i + 1))
        Next
        Return form
    End Function

    ''' <summary>Whether the control, as drawn on screen, or the image has ink (not white) within 2 pixels of (x, y).</summary>
    Private Function Inked(picture As Object, x As Integer, y As Integer) As Boolean
        ' An image is read as it is, while a control is first rendered to a new bitmap at its own
        ' size.
        Dim bmp = TryCast(picture, Bitmap)
        If bmp Is Nothing Then
            Dim c As Control = picture
            bmp = New Bitmap(c.Width, c.Height)
            c.DrawToBitmap(bmp, New Rectangle(0, 0, c.Width, c.Height))
        End If
        ' This checks the 5 × 5 square from (x − 2, y − 2), so the point must be at least 2 pixels
        ' inside the image.
        Return Enumerable.Range(x - 2, 5).Any(Function(i) Enumerable.Range(y - 2, 5).Any(Function(j) bmp.GetPixel(i, j).ToArgb <> Color.White.ToArgb))
    End Function

    Private Function Angles(form As frmShapes) As Integer()
        ' Only the first three angle cells are read, and they must hold whole numbers.
        Return {form.Dimensions1.angle1.Text, form.Dimensions1.angle2.Text, form.Dimensions1.angle3.Text}.Select(Function(t) CInt(t)).ToArray
    End Function

    <Fact>
    Public Sub CalculateShowsTheAreaWithItsWorking()
        ' With two corners, Calculate changes nothing and the area box stays empty.
        Using form = Corners(Pupil.Open(New frmShapes), 100, 100, 200, 100)
            Pupil.Click(form.btnCalculate)
            Assert.Equal("", form.txtArea.Text)
            Corners(form, 200, 200, 100, 200)
            Pupil.Click(form.btnCalculate)
            Assert.StartsWith("Polygon" & Environment.NewLine, form.txtArea.Text)
            ' This is the working for the edge from (100,100) to (200,100): the x difference times
            ' the summed y values, halved.
            Assert.Contains("(200 - 100) * (100 + 100) / 2", form.txtArea.Text)
            ' 10000 px² × (2.54/96)² ≈ 7.0004 cm² at 96 dpi.
            Assert.EndsWith("Area = 10000 pixels² = 7.00cm²", form.txtArea.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SidesAndAnglesOfASquareAndARightTriangle()
        Using form = Corners(Pupil.Open(New frmShapes), 100, 100, 200, 100, 200, 200, 100, 200)
            Pupil.Click(form.btnCalculate)
            Dim d = form.Dimensions1
            ' Each 100-pixel side is about 2.65 cm at 96 dpi, and the square's angles are all 90.
            Assert.Equal({"2.65", "2.65", "2.65", "2.65", "90", "90", "90", "90"}, {d.side1.Text, d.side2.Text, d.side3.Text, d.side4.Text, d.angle1.Text, d.angle2.Text, d.angle3.Text, d.angle4.Text})
            Assert.True(d.side4.Visible)
            Assert.False(d.side5.Visible)
            Pupil.Click(form.btnClear)
            ' Clear comes first, so these three corners make a fresh right triangle with the right
            ' angle at P2.
            Corners(form, 100, 100, 100, 300, 250, 300)
            Pupil.Click(form.btnCalculate)
            ' Only the corner at P2 is exactly 90. The other two angles are mapped to 0 here, but
            ' all three must still sum to 180.
            Assert.Equal({0, 90, 0}, Angles(form).Select(Function(a) If(a = 90, 90, 0)))
            Assert.Equal(180, Angles(form).Sum)
            Assert.False(d.side4.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ClicksDrawTheOutlineAndCalculateDrawsTheDiagramUpToTenCorners()
        Using form = Corners(Pupil.Open(New frmShapes), 100, 100, 500, 100, 500, 400)
            ' (300, 100) lies on the P1–P2 edge. (300, 250) lies inside the triangle, which is
            ' outlined but not filled.
            Assert.True(Inked(form.picCanvas, 300, 100))
            Assert.False(Inked(form.picCanvas, 300, 250))
            Assert.Null(form.picDiagram.Image)
            Corners(form, 100, 400)
            Pupil.Click(form.btnCalculate)
            Dim diagram As Bitmap = form.picDiagram.Image
            ' The diagram image is 109 by 112, matching the star circle centred at (54, 56).
            Assert.Equal(New Size(109, 112), diagram.Size)
            ' The square's diagram has ink on its left and right sides along row 56 but none at
            ' the centre.
            Assert.Equal({True, False, True}, {Enumerable.Range(2, 30).Any(Function(x) Inked(diagram, x, 56)), Inked(diagram, 54, 56), Enumerable.Range(79, 28).Any(Function(x) Inked(diagram, x, 56))})
            ' Seven more corners bring the total to eleven. The tenth row appears, but (300, 300),
            ' the eleventh, is never added.
            Corners(form, 50, 50, 60, 50, 70, 50, 80, 50, 90, 50, 100, 50, 300, 300)
            Pupil.Click(form.btnCalculate)
            Assert.True(form.Dimensions1.side10.Visible)
            Assert.False(Inked(form.picCanvas, 300, 300))
        End Using
    End Sub

    <Fact>
    Public Sub PentagramAndHexagramDiagrams()
        Using form = Pupil.Open(New frmShapes)
            form.cboStyle.SelectedIndex = diagrams.style.pentagram
            ' A pentagram has a point at the top but none at the bottom middle, while a hexagram,
            ' with i = 3 at (54, 106), has both.
            Assert.Equal({True, False}, {Inked(form.picDiagram.Image, 54, 8), Inked(form.picDiagram.Image, 54, 104)})
            form.cboStyle.SelectedIndex = diagrams.style.hexagram
            Assert.Equal({True, True}, {Inked(form.picDiagram.Image, 54, 8), Inked(form.picDiagram.Image, 54, 104)})
        End Using
    End Sub

    <Fact>
    Public Sub TypedCornersJoinTheOutlineAndEnterMovesOn()
        Using form = Corners(Pupil.Open(New frmShapes), 100, 100)
            form.txtX.Focus()
            ' The letter is refused as it is typed, so only the digits remain.
            Pupil.Type(form.txtX, "3a00")
            Assert.Equal("300", form.txtX.Text)
            ' Enter in the X box moves the focus to the Y box.
            Pupil.Raise(form.txtX, "KeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
            Assert.Same(form.txtY, form.ActiveControl)
            Pupil.Type(form.txtY, "100")
            Pupil.Click(form.btnAdd)
            ' The typed corner (300, 100) joins the clicked one, so the midpoint of the line
            ' between them is inked.
            Assert.True(Inked(form.picCanvas, 200, 100))
        End Using
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheOutlineTheTableAndTheDiagram()
        Using form = Corners(Pupil.Open(New frmShapes), 100, 100, 200, 100, 200, 200)
            Pupil.Click(form.btnCalculate)
            ' With the hexagram chosen, Clear must also switch back to the sequential style, whose
            ' diagram is empty without corners.
            form.cboStyle.SelectedIndex = diagrams.style.hexagram
            Pupil.Click(form.btnClear)
            Assert.False(Inked(form.picCanvas, 150, 100))
            Assert.Equal("", form.Dimensions1.side1.Text)
            Assert.False(form.Dimensions1.side1.Visible)
            Assert.Null(form.picDiagram.Image)
            Assert.Equal("", form.txtArea.Text)
        End Using
    End Sub

End Class
