Imports tanGram

''' <summary>
''' Every check reads pixel colours from a painted copy of the form at fixed form coordinates.
''' </summary>
Public Class FormTests

    ''' <summary>
    ''' Colours are compared as ARGB integers because Color equality also compares names, and a
    ''' colour read from a pixel is unnamed.
    ''' </summary>
    Private ReadOnly SteelBlue As Integer = Color.SteelBlue.ToArgb(), Green As Integer = Color.LimeGreen.ToArgb(), Red As Integer = Color.Red.ToArgb()

    ''' <summary>The colours painted at the points, as ARGB values.</summary>
    Private Function Colours(form As Form1, ParamArray points As Integer()()) As Integer()
        ' Painted returns a bitmap that is disposed once the pixels are read.
        Using shot = Pupil.Painted(form)
            ' Each point is an {x, y} pair in the form's pixels.
            Return points.Select(Function(p) shot.GetPixel(p(0), p(1)).ToArgb()).ToArray()
        End Using
    End Function

    Private Sub Choose(form As Form1, category As String, item As String)
        ' Items are found by their text, and Settle runs between the two choices so the list holds
        ' the category's items before one is picked.
        form.ComboBox1.SelectedIndex = form.ComboBox1.FindStringExact(category)
        Pupil.Settle()
        form.ListBox1.SelectedIndex = form.ListBox1.FindStringExact(item)
        Pupil.Settle()
    End Sub

    <Fact>
    Public Sub TheFigureIsTheSquareWithItsInnerLinesAndTheFirstRightAngleMarked()
        Using form = Pupil.Open(New Form1)
            ' A point on each of AB, BC, CD, DA, DB, AI, EH, HJ and GI.
            Assert.All(Colours(form, {60, 25}, {225, 60}, {190, 225}, {25, 190}, {60, 190}, {60, 60}, {90, 190}, {140, 210}, {175, 90}), Sub(c) Assert.Equal(SteelBlue, c))
            ' On open the first category and its first item are already chosen.
            Assert.Equal("Right Angles", form.ComboBox1.Text)
            Assert.Equal("ABC", form.ListBox1.Text)
            ' These two pixels lie on the mark drawn at corner B of ABC.
            Assert.Equal({Green, Green}, Colours(form, {205, 35}, {215, 45}))
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingACategoryListsItsItemsAndAChosenItemIsDrawnInGreen()
        Using form = Pupil.Open(New Form1)
            Assert.Equal({"Right Angles", "Parallel lines", "Perpendicular lines", "Triangles", "Squares", "Parallelogram", "Trapezia", "Congruent Shapes"},
                         form.ComboBox1.Items.Cast(Of Object).Select(Function(i) form.ComboBox1.GetItemText(i)))
            ' Index 4 is "Squares", which lists two items.
            form.ComboBox1.SelectedIndex = 4
            Pupil.Settle()
            Assert.Equal({"ABCD", "FIHE"}, form.ListBox1.Items.Cast(Of Object).Select(Function(i) form.ListBox1.GetItemText(i)))
            ' Each item with points on the lines it should draw.
            Dim items = {({"Right Angles", "AFB"}, {({132, 104}), ({118, 104})}),
                         ({"Parallel lines", "AD || BC"}, {({25, 60}), ({225, 60})}),
                         ({"Perpendicular lines", "DB ┴ FA"}, {({60, 190}), ({60, 60})}),
                         ({"Triangles", "HJC"}, {({190, 225}), ({225, 190}), ({140, 210})}),
                         ({"Squares", "FIHE"}, {({150, 150}), ({150, 200}), ({100, 200}), ({100, 150})}),
                         ({"Parallelogram", "BJIG"}, {({225, 100}), ({200, 150}), ({175, 100}), ({200, 50})}),
                         ({"Trapezia", "DBJH"}, {({60, 190}), ({225, 100}), ({140, 210}), ({100, 225})})}
            For Each item In items
                Choose(form, item.Item1(0), item.Item1(1))
                Assert.Equal(item.Item1(1), form.ListBox1.Text)
                Assert.All(Colours(form, item.Item2), Sub(c) Assert.Equal(Green, c))
            Next
            ' The first right angle's mark is gone once another item is chosen.
            Assert.NotEqual(Green, Colours(form, {205, 35})(0))
        End Using
    End Sub

    <Fact>
    Public Sub CongruentShapesAreDrawnOneDashedGreenAndOneDottedRed()
        Using form = Pupil.Open(New Form1)
            Choose(form, "Congruent Shapes", "DEH || GFI")
            ' Fifty pixels running up and right from (25, 225) along DE, and fifty running down
            ' and left from (175, 75) along GF.
            Dim de = Colours(form, Enumerable.Range(0, 50).Select(Function(i) New Integer() {25 + i, 225 - i}).ToArray())
            Dim gf = Colours(form, Enumerable.Range(0, 50).Select(Function(i) New Integer() {175 - i, 75 + i}).ToArray())
            ' A dashed or dotted line lets the steel-blue figure show through its gaps, so each
            ' sample holds both colours but never the other shape's colour.
            Assert.Contains(Green, de)
            Assert.Contains(SteelBlue, de)
            Assert.DoesNotContain(Red, de)
            Assert.Contains(Red, gf)
            Assert.Contains(SteelBlue, gf)
            Assert.DoesNotContain(Green, gf)
        End Using
    End Sub

End Class
