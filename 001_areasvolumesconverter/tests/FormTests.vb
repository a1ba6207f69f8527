Imports areas___volumes___converter

''' <summary>
''' Each test below opens its own Form1. The unit lists are indexed in their listed order, so 0 is
''' the largest unit (km² or m³) and 4 the smallest.
''' </summary>
Public Class FormTests

    ''' <summary>
    ''' The box is cleared first so that a typed value does not append to the previous call's value.
    ''' The conversion runs only on the click, and the result is read from Label4.
    ''' </summary>
    Private Function Convert(form As Form1, value As String, fromUnit As Integer, toUnit As Integer) As String
        form.TextBox1.Clear()
        Pupil.Type(form.TextBox1, value)
        form.ComboBox1.SelectedIndex = fromUnit
        form.ComboBox2.SelectedIndex = toUnit
        Pupil.Click(form.Button1)
        Return form.Label4.Text
    End Function

    ''' <summary>The diagram read back: how many unit ellipses, and whether the red arrows are the top (*) or bottom (/) ones.</summary>
    Private Function Chain(form As Form1) As String
        Dim bmp = DirectCast(form.PictureBox1.Image, Bitmap)
        ' Unit ellipses sit 100 pixels apart, and a white pixel at x = 17 + 100k on row 40 marks
        ' one. For example, a three-unit chain is white at x = 17, 117 and 217.
        Dim units = Enumerable.Range(0, 5).Count(Function(k) bmp.GetPixel(17 + 100 * k, 40).ToArgb() = Color.White.ToArgb())
        ' Searches every column of the band from row y0 up to, but not including, y1 for a pure
        ' red pixel.
        Dim red = Function(y0 As Integer, y1 As Integer) Enumerable.Range(0, bmp.Width).Any(Function(x) Enumerable.Range(y0, y1 - y0).Any(Function(y) bmp.GetPixel(x, y).ToArgb() = Color.Red.ToArgb()))
        ' Red in rows 0–24 gives "*" (multiplying arrows) and red from row 56 down gives "/"
        ' (dividing arrows), so a string such as "3 units, red /" names both the chain length and
        ' its direction.
        Return String.Format("{0} units, red {1}{2}", units, If(red(0, 25), "*", ""), If(red(56, bmp.Height), "/", ""))
    End Function

    <Fact>
    Public Sub MeasureMenuFillsBothUnitListsAndKeepsOneItemChecked()
        Using form = Pupil.Open(New Form1)
            Dim areas = {"km²", "ha", "m²", "cm²", "mm²"}, volumes = {"m³", "l", "cl", "cm³ or ml", "mm³"}
            Assert.Equal(areas, form.ComboBox1.Items.Cast(Of String))
            Assert.Equal(areas, form.ComboBox2.Items.Cast(Of String))
            Assert.True(form.AreaToolStripMenuItem.Checked)
            ' Clicking Volume a second time must leave it checked and must leave the lists as they
            ' are, neither toggled back nor filled twice.
            For Each time In {1, 2}
                form.VolumeToolStripMenuItem.PerformClick()
                Pupil.Settle()
                Assert.Equal(volumes, form.ComboBox1.Items.Cast(Of String))
                Assert.Equal(volumes, form.ComboBox2.Items.Cast(Of String))
                Assert.True(form.VolumeToolStripMenuItem.Checked)
                Assert.False(form.AreaToolStripMenuItem.Checked)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ConvertGivesTheValueInTheOtherUnitAndDrawsTheChain()
        Using form = Pupil.Open(New Form1)
            ' m² to cm² is one step of ×10,000, so 3 becomes 30,000 across two ellipses with the
            ' top arrows red.
            Assert.Equal("Equals: 30,000 cm²", Convert(form, "3", 2, 3))
            Assert.Equal("2 units, red *", Chain(form))
            ' mm² to m² spans three units, and 5000 / 1,000,000 = 0.005, so the bottom arrows are
            ' red.
            Assert.Equal("Equals: 0.005 m²", Convert(form, "5000", 4, 2))
            Assert.Equal("3 units, red /", Chain(form))
            form.VolumeToolStripMenuItem.PerformClick()
            ' l, cl and cm³ make three units, and 2 × 100 × 10 = 2,000.
            Assert.Equal("Equals: 2,000 cm³ or ml", Convert(form, "2", 1, 3))
            Assert.Equal("3 units, red *", Chain(form))
        End Using
    End Sub

    <Fact>
    Public Sub WholeChainSameUnitFractionsAndValuesThatChangeNothing()
        Using form = Pupil.Open(New Form1)
            ' The whole chain of five units gives 10^12, and 499 is the picture width that five
            ' ellipses need.
            Assert.Equal("Equals: 1,000,000,000,000 mm²", Convert(form, "1", 0, 4))
            Assert.Equal("5 units, red *", Chain(form))
            Assert.Equal(499, form.PictureBox1.Width)
            Dim image = form.PictureBox1.Image
            ' A zero value and an unreadable value both leave the label and the diagram exactly as
            ' they were.
            Assert.Equal("Equals: 1,000,000,000,000 mm²", Convert(form, "0", 2, 3))
            Assert.Equal("Equals: 1,000,000,000,000 mm²", Convert(form, "abc", 2, 3))
            Assert.Same(image, form.PictureBox1.Image)
            ' Converting to the same unit drops trailing zeros and removes the diagram, and the
            ' picture then shrinks to 343.
            Assert.Equal("Equals: 1,234.5 cm²", Convert(form, "1234.500", 3, 3))
            Assert.Null(form.PictureBox1.Image)
            Assert.Equal(343, form.PictureBox1.Width)
            Assert.Equal("Equals: 1.2345 m²", Convert(form, "12345", 3, 2))
            ' 1.2 × 10^19 is beyond the range of a 64-bit integer, yet every digit is still shown.
            Assert.Equal("Equals: 12,000,000,000,000,000,000 mm²", Convert(form, "12000000", 0, 4))
        End Using
    End Sub

    <Fact>
    Public Sub ACommaCultureReadsAndShowsTheDecimalComma()
        ' The culture is saved here and restored in Finally, so later tests on this thread do not
        ' run under de-DE.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Using form = Pupil.Open(New Form1)
                ' Under de-DE the comma is read as the decimal point, and the output groups
                ' thousands with ".".
                Assert.Equal("Equals: 1.234,7 cm²", Convert(form, "1234,7", 3, 3))
                ' 1,50 m² is 1.5 m², which is 15,000 cm² and is shown as 15.000.
                Assert.Equal("Equals: 15.000 cm²", Convert(form, "1,50", 2, 3))
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

End Class
