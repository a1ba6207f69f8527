Imports System.Reflection
Imports WindowsApplication1

Public Class FormTests

    ''' <summary>The cells the pattern paints, read from the form: the last entry at a place is the one seen.</summary>
    Private Function Cells(form As Form1) As List(Of cell)
        ' The private field "cells" is read by reflection, because the form exposes no list of its
        ' cells.
        Return CType(GetType(Form1).GetField("cells", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), List(Of cell))
    End Function

    ''' <summary>Moves the mouse over the middle of the hexagon at (column, row) of the picture's grid.</summary>
    Private Sub Hover(form As Form1, column As Integer, row As Integer)
        ' Columns are 25 pixels apart and rows 18 apart. Even rows are shifted 13 pixels right of
        ' odd rows, so (7, 5) is hovered at (174, 101).
        Pupil.Raise(form.PictureBox1, "MouseMove", New MouseEventArgs(MouseButtons.None, 0, column * 25 + If(row Mod 2 = 0, 12, -1), row * 18 + 11, 0))
    End Sub

    ''' <summary>The red numbers, each with its column.</summary>
    Private Function Red(form As Form1) As String()
        ' Each red cell appears as its text followed by its column, for example "6(6)".
        Return Cells(form).Where(Function(c) c.textColor = Color.Red).Select(Function(c) c.text & "(" & c.column & ")").ToArray()
    End Function

    <Fact>
    Public Sub FilledCellsTriangleDrawsOneMoreRedCellPerRowForTheChosenSize()
        Using form = Pupil.Open(New Form1)
            form.NumericUpDown1.Value = 4
            Pupil.Settle()
            ' With size 4, the rows hold 1, 2, 3 and 4 cells, and every cell is filled red.
            Assert.Equal({1, 2, 3, 4}, Cells(form).GroupBy(Function(c) c.row).Select(Function(g) g.Count()))
            Assert.All(Cells(form), Sub(c) Assert.Equal(Color.Red, c.fillColor))
            Using picture As New Bitmap(form.PictureBox1.Width, form.PictureBox1.Height)
                form.PictureBox1.DrawToBitmap(picture, New Rectangle(Point.Empty, picture.Size))
                ' A cell inside the painted rows shows red on screen, while the same column lower
                ' down stays white.
                Assert.Equal(Color.Red.ToArgb(), picture.GetPixel(6 * 25 + 12, 2 * 18 + 11).ToArgb())
                Assert.Equal(Color.White.ToArgb(), picture.GetPixel(6 * 25 + 12, 6 * 18 + 11).ToArgb())
            End Using
            Hover(form, 7, 5)
            Assert.Equal("Column = 7, Row = 5", form.Label1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PascalsTriangleShowsTheRowSumOfTheHoveredRowAndTheDiagonalsBesideIt()
        Using form = Pupil.Open(New Form1)
            form.ComboBox1.SelectedIndex = 1
            form.NumericUpDown1.Value = 5
            Pupil.Settle()
            ' The rows read as Pascal's triangle, with five rows for the value 5.
            Assert.Equal({"1", "1 1", "1 2 1", "1 3 3 1", "1 4 6 4 1"}, Cells(form).GroupBy(Function(c) c.row).Select(Function(g) String.Join(" ", g.Select(Function(c) c.text))))
            Hover(form, 6, 6)
            ' The hovered row is Pascal's row 4, so its sum is 1 + 4 + 6 + 4 + 1 = 16.
            Assert.Equal("Column = 6, Row = 6" & Environment.NewLine & "Row sum = 16 (2^4)", form.Label1.Text)
            ' The whole hovered row, columns 4 to 8, is turned red.
            Assert.Equal({"1(4)", "4(5)", "6(6)", "4(7)", "1(8)"}, Red(form))
            Hover(form, 1, 4)
            Assert.Equal("Column = 1, Row = 4", form.Label1.Text)
            ' A hover at the left edge gives no row sum. Instead the diagonal 1, 2, 3, 4 turns
            ' red, moving one column right every other row.
            Assert.Equal({"1(6)", "2(6)", "3(7)", "4(7)"}, Red(form))
            Hover(form, 11, 4)
            ' The right edge mirrors this: the diagonal runs leftward from column 7 to column 5.
            Assert.Equal({"1(7)", "2(6)", "3(6)", "4(5)"}, Red(form))
        End Using
    End Sub

    <Fact>
    Public Sub SierpinskisTriangleHasSixteenRowsWithBlackHolesAndGrowsTheWindow()
        Using form = Pupil.Open(New Form1)
            form.ComboBox1.SelectedIndex = 2
            Pupil.Settle()
            Assert.False(form.NumericUpDown1.Enabled)
            ' Sierpinski's pattern fixes the size, disabling the size box and growing the window
            ' to 507 by 510.
            Assert.Equal(New Size(507, 510), form.Size)
            ' The last entry at a place is the one painted: black where Pascal's number is even.
            Dim seen = Cells(form).GroupBy(Function(c) New Point(c.column, c.row)).Select(Function(g) g.Last()).OrderBy(Function(c) c.row).ThenBy(Function(c) c.column)
            ' Pascal's row is rebuilt mod 2 from the previous one, so row 2 is 1, 0, 1 ("RBR") and
            ' row 3 is 1, 1, 1, 1 ("RRRR").
            Dim pascal As New List(Of Integer) From {1}
            Dim expected As New List(Of String)
            For n = 0 To 15
                expected.Add(String.Concat(pascal.Select(Function(v) If(v Mod 2 = 1, "R", "B"))))
                pascal = pascal.Zip(pascal.Skip(1), Function(a, b) (a + b) Mod 2).Prepend(1).Append(1).ToList()
            Next
            ' Each row's visible colours, taken left to right, must match the odd and even pattern
            ' of that row.
            Assert.Equal(expected, seen.GroupBy(Function(c) c.row).Select(Function(g) String.Concat(g.Select(Function(c) If(c.fillColor = Color.Red, "R", "B")))))
            form.ComboBox1.SelectedIndex = 0
            Pupil.Settle()
            Assert.True(form.NumericUpDown1.Enabled)
            ' Going back to the first style re-enables the size box and returns the picture to 326
            ' by 258.
            Assert.Equal(New Size(326, 258), form.PictureBox1.Size)
        End Using
    End Sub

End Class
