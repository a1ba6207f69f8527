''' <summary>
''' Draws number and colour triangles on an offset grid of hexagons and shows which cell the mouse
''' is over. The shared cells list is the only drawing model: displayTriangle clears and refills it
''' through fillCell and setText, PictureBox1_Paint draws it in list order, and the MouseMove
''' handler recolours its text in Pascal mode. cellX, cellTop and cellRect turn a column and row
''' into pixels. cellFromPoint goes the other way by hit-testing rebuilt hexagons. The combo box
''' picks the triangle, and the numeric box sets its row count for the first two choices.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Entries are appended without checking for an existing entry at the same place, so a later
    ''' entry at the same place paints over an earlier one.
    ''' </summary>
    Private cells As New List(Of cell)
    ''' <summary>
    ''' Lets the handler skip all work until the hovered cell changes. It starts at (0,0), so the
    ''' first move onto that cell does not update the label.
    ''' </summary>
    Private lastCell As Point
    Private Sub PictureBox1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        ' Gives (-1, 21) when the pointer is over no hexagon, which takes the X < 6 branch below.
        Dim cell As Point = cellFromPoint(e.Location)
        If cell <> lastCell Then
            lastCell = cell
            Label1.Text = String.Format("Column = {0}, Row = {1}", cell.X, cell.Y)
            If ComboBox1.SelectedIndex = 1 Then
                ' Replaces every entry with a copy whose text is black, clearing any earlier
                ' highlight before a new one is applied.
                cells = Array.ConvertAll(Of cell, cell)(cells.ToArray, Function(c)
                                                                            Return New cell With {.column = c.column, .row = c.row, .fillColor = c.fillColor, .text = c.text, .textColor = Color.Black}
                                                                        End Function).ToList
                PictureBox1.Invalidate()

                Dim index As Integer = Array.FindIndex(cells.ToArray, Function(c) c.column = cell.X And c.row = cell.Y)
                If index <> -1 Then
                    cells = Array.ConvertAll(Of cell, cell)(cells.ToArray, Function(c)
                                                                               Return New cell With {.column = c.column, .row = c.row, .fillColor = c.fillColor, .text = c.text, .textColor = If(c.row = cell.Y, Color.Red, Color.Black)}
                                                                           End Function).ToList
                    PictureBox1.Invalidate()
                    ' Assumes every entry has numeric text. That holds in Pascal mode, where
                    ' setText is the only source of entries.
                    Dim rowSum As Integer = cells.Where(Function(c) c.row = cell.Y).Sum(Function(c) CInt(c.text))
                    Dim power As Integer = 0
                    ' Ends only when rowSum is an exact power of two, as a Pascal row sum is. For
                    ' example, row 4 holds 1, 2, 1, giving a sum of 4 and a power of 2.
                    Do Until Math.Pow(2, power) = rowSum : power = power + 1 : Loop
                    Label1.Text = String.Format("Column = {0}, Row = {1}{2}Row sum = {3} (2^{4})", cell.X, cell.Y, Environment.NewLine, rowSum, power)
                Else
                    ' Reached when the hovered spot has no entry, including off-grid points, which
                    ' report column -1.
                    If cell.X < 6 Then
                        Dim column = 6
                        Dim row = 3
                        ' The walk starts on the left 1 at column 6, row 3. Each step goes one row
                        ' down, and every second step also goes one column right, which moves
                        ' down-right on the offset grid. It stops at the first missing cell.
                        Dim cellFound As cell = Array.Find(cells.ToArray, Function(c) c.column = column And c.row = row)
                        ' With the layout from displayTriangle, this visits (6,3), (6,4), (7,5)
                        ' and (7,6), whose values are 1, 2, 3 and 4.
                        Do While cellFound IsNot Nothing
                            ' Mutates the list's own objects in place. The Invalidate above
                            ' already queued a repaint, and that repaint runs after this handler
                            ' returns, so these changes still show.
                            cellFound.textColor = Color.Red : row = row + 1
                            cellFound = Array.Find(cells.ToArray, Function(c) c.column = column And c.row = row)
                            If cellFound Is Nothing Then Exit Do
                            cellFound.textColor = Color.Red : column = column + 1 : row = row + 1
                            cellFound = Array.Find(cells.ToArray, Function(c) c.column = column And c.row = row)
                        Loop
                    ElseIf cell.X > 6 Then
                        ' Starts on the right 1 and walks down-left. It visits (7,3), then (6,4)
                        ' and (6,5), then (5,6), whose values are 1, 2, 3 and 4.
                        Dim column = 7
                        Dim row = 3
                        Dim cellFound As cell = Array.Find(cells.ToArray, Function(c) c.column = column And c.row = row)
                        column = column - 1
                        Do While cellFound IsNot Nothing
                            cellFound.textColor = Color.Red : row = row + 1
                            cellFound = Array.Find(cells.ToArray, Function(c) c.column = column And c.row = row)
                            If cellFound Is Nothing Then Exit Do
                            cellFound.textColor = Color.Red : row = row + 1
                            cellFound = Array.Find(cells.ToArray, Function(c) c.column = column And c.row = row)
                            column = column - 1
                        Loop
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub PictureBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        ' Hexagon 25 pixels wide and 23 high. Its vertical sides run from y 5 to 18, and that band
        ' is what cellRect covers.
        Dim hexagon() As Point = {New Point(12, 0), New Point(25, 5), New Point(25, 18), New Point(12, 23), New Point(0, 18), New Point(0, 5)}
        e.Graphics.DrawPolygon(Pens.Black, hexagon)
        For x = 0 To PictureBox1.Width Step 25
            ' Each pass draws two rows 18 pixels apart, the second shifted 13 pixels left, so the
            ' rows interlock.
            For y = 0 To PictureBox1.Height Step 18 * 2
                e.Graphics.DrawPolygon(Pens.LightGray, Array.ConvertAll(Of Point, Point)(hexagon, Function(p) New Point(p.X + x, p.Y + y)))
                e.Graphics.DrawPolygon(Pens.LightGray, Array.ConvertAll(Of Point, Point)(hexagon, Function(p) New Point(p.X + x - 13, p.Y + y + 18)))
            Next
        Next
        For index = 0 To cells.Count - 1
            Dim rect As Rectangle = cellRect(cells(index).column, cells(index).row)
            ' Comparing a Color with Nothing tests for the default, empty colour, which entries
            ' made by setText have.
            If cells(index).fillColor <> Nothing Then
                ' Shrinks the 25×13 cell rectangle to 13×13, so the fill is a circle.
                rect.Inflate(-6, 0)
                Using fillBrush As New SolidBrush(cells(index).fillColor)
                    e.Graphics.FillEllipse(fillBrush, rect)
                End Using
            End If
            If cells(index).text <> "" Then
                Dim font As Font = PictureBox1.Font
                Dim width As Single = e.Graphics.MeasureString(cells(index).text, font).Width
                Using textBrush As New SolidBrush(If(cells(index).textColor = Nothing, Color.Black, cells(index).textColor))
                    ' Centres the text horizontally in the cell using its measured width.
                    e.Graphics.DrawString(cells(index).text, font, textBrush, rect.Left + ((rect.Width - width) / 2) - 1, rect.Top)
                End Using
            End If
        Next
    End Sub
    Private Function cellX(ByVal columnIndex As Integer, ByVal rowIndex As Integer) As Integer
        ' Odd rows sit 12 pixels left of even rows. For example, column 6 is at 150 on row 2 and
        ' at 138 on row 3.
        If rowIndex Mod 2 = 0 Then
            Return columnIndex * 25
        Else
            Return (columnIndex * 25) - 12
        End If
    End Function
    Private Function cellTop(ByVal columnIndex As Integer, ByVal rowIndex As Integer) As Integer
        If rowIndex Mod 2 = 0 Then
            ' Both branches reduce to 18 × row. Row 4 gives 2 × 36 = 72, and row 3 gives
            ' Ceiling(1.5) = 2, so 2 × 36 − 18 = 54.
            If rowIndex = 0 Then Return 0 Else Return CInt(rowIndex / 2) * 36
        Else
            Return (CInt(Math.Ceiling(rowIndex / 2)) * 36) - 18
        End If
    End Function
    Private Function cellRect(ByVal columnIndex As Integer, ByVal rowIndex As Integer) As Rectangle
        ' The 5-pixel drop and 13-pixel height match the hexagon's vertical sides.
        Return New Rectangle(cellX(columnIndex, rowIndex), cellTop(columnIndex, rowIndex) + 5, 25, 13)
    End Function
    Private Function cellFromPoint(ByVal p As Point) As Point
        Dim hexagon() As Point = {New Point(12, 0), New Point(25, 5), New Point(25, 18), New Point(12, 23), New Point(0, 18), New Point(0, 5)}
        Dim xPosition As Integer
        Dim y As Integer
        ' Starting at -1 covers the half row at the top. In VB, -1 Mod 2 is -1, so that row takes
        ' the odd-row offset.
        For y = -1 To 20
            Dim xOffset As Integer = If(y Mod 2 = 0, 0, -13)
            ' Builds the 20 hexagons of row y and returns the index of the first one containing p.
            Dim hexagons = New List(Of Point())(Enumerable.Range(0, 20).Select(Function(x) Array.ConvertAll(hexagon, Function(c) New Point(c.X + xOffset + (x * 25), c.Y + (y * 18)))))
            xPosition = Array.FindIndex(hexagons.ToArray, Function(poly) PointIsInPolygon(poly, p))
            If xPosition <> -1 Then
                Exit For
            End If
        Next
        ' If no hexagon matched, the loop has run out, leaving y at 21 and xPosition at -1.
        Return New Point(xPosition, y)
    End Function
    Private Function PointIsInPolygon(ByVal polygon() As Point, ByVal target_point As Point) As Boolean
        ' Make a GraphicsPath.
        Using graphics_path As New System.Drawing.Drawing2D.GraphicsPath
            graphics_path.AddPolygon(polygon)

            ' Return the result.
            Return graphics_path.IsVisible(target_point)
        End Using
    End Function
    Private Sub fillCell(ByVal fillColor As Color, ByVal columnIndex As Integer, ByVal rowIndex As Integer)
        cells.Add(New cell With {.column = columnIndex, .row = rowIndex, .fillColor = fillColor})
        PictureBox1.Invalidate()
    End Sub
    Private Sub clearCell(ByVal columnIndex As Integer, ByVal rowIndex As Integer)
        ' If no entry matches, FindIndex gives -1 and RemoveAt throws ArgumentOutOfRangeException.
        cells.RemoveAt(cells.FindIndex(Function(c) c.column = columnIndex And c.row = rowIndex))
        PictureBox1.Invalidate()
    End Sub
    Private Sub setText(ByVal text As String, ByVal columnIndex As Integer, ByVal rowIndex As Integer)
        cells.Add(New cell With {.column = columnIndex, .row = rowIndex, .text = text})
        PictureBox1.Invalidate()
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim args() As String = Environment.GetCommandLineArgs.Skip(1).ToArray
        ' The form ends the application unless the arguments, joined with spaces, equal this exact
        ' text.
        If args.Length = 0 OrElse String.Join(" ", args) <> "Maths Revision V1.0" Then End
        ' Binding the data source selects the first item, which raises SelectedIndexChanged and
        ' draws the first triangle.
        ComboBox1.DataSource = New String() {"Filled Cells Triangle", "Pascal's Triangle", "Sierpinski's Triangle"}
    End Sub

    Private Sub Form1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Paints a 25-pixel light-grey square grid on the form behind the picture box.
        For x = 0 To Me.Width Step 25
            e.Graphics.DrawLine(Pens.LightGray, x, 0, x, Me.Height)
        Next
        For y = 0 To Me.Height Step 25
            e.Graphics.DrawLine(Pens.LightGray, 0, y, Me.Width, y)
        Next
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Select Case ComboBox1.SelectedIndex
            Case 2
                ' The Sierpinski figure has a fixed 16 rows, so the view is enlarged and the row
                ' count control is disabled.
                PictureBox1.Size = New Size(476, 368)
                Me.Size = New Size(507, 510)
                NumericUpDown1.Enabled = False
            Case Else
                PictureBox1.Size = New Size(326, 258)
                Me.Size = New Size(356, 400)
                NumericUpDown1.Enabled = True
        End Select
        displayTriangle()
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        displayTriangle()
    End Sub
    Private Sub displayTriangle()
        cells.Clear()
        Select Case ComboBox1.SelectedIndex
            Case 0
                Dim column = 6
                fillCell(Color.Red, column, 2)
                ' Rows 2 to Value + 1 are drawn, and row r holds r − 1 cells. A Value of 4 gives
                ' rows of 1, 2, 3 and 4 cells.
                For row = 3 To 3 + (CInt(NumericUpDown1.Value) - 2)
                    For x = 0 To row - 2
                        fillCell(Color.Red, column + x, row)
                    Next
                    ' Moving the start column left after each odd row keeps the triangle centred,
                    ' because of the 12-pixel odd-row shift.
                    If row Mod 2 = 1 Then column = column - 1
                Next
            Case 1
                Dim pascal As New List(Of Integer())
                pascal.Add(New Integer() {1})
                pascal.Add(New Integer() {1, 1})
                ' Grows the list to Value rows, where row k has k + 1 entries. For example,
                ' {1,2,1} becomes {1,3,3,1}: a 1, the sums of neighbouring pairs, then a 1.
                For x = 3 To CInt(NumericUpDown1.Value)
                    Dim nextRow As New List(Of Integer)(New Integer() {1})
                    For index = 0 To pascal.Last.GetUpperBound(0)
                        If index < pascal.Last.GetUpperBound(0) Then
                            nextRow.Add(pascal.Last.ToArray(index) + pascal.Last.ToArray(index + 1))
                        End If
                    Next
                    nextRow.Add(1)
                    pascal.Add(nextRow.ToArray)
                Next
                Dim column = 6
                setText(pascal(0)(0).ToString, column, 2)
                For row = 3 To 3 + (CInt(NumericUpDown1.Value) - 2)
                    For x = 0 To row - 2
                        ' Screen row r shows Pascal row r − 2, which has exactly the r − 1 entries
                        ' this loop places.
                        setText(pascal(row - 2)(x).ToString, column + x, row)
                    Next
                    If row Mod 2 = 1 Then column = column - 1
                Next
            Case 2
                Dim column = 9
                fillCell(Color.Red, column, 2)
                ' Builds a solid red triangle of rows 2 to 17. The black entries added afterwards
                ' are drawn over it.
                For row = 3 To 17
                    For x = 0 To row - 2
                        fillCell(Color.Red, column + x, row)
                    Next
                    If row Mod 2 = 1 Then column = column - 1
                Next
                column = 9
                ' Builds an inverted black triangle from a single cell on row 16 up to 7 cells on
                ' row 10.
                fillCell(Color.Black, column, 16)
                For row = 15 To 10 Step -1
                    For x = 0 To 16 - row
                        fillCell(Color.Black, column + x, row)
                    Next
                    If row Mod 2 = 1 Then column = column - 1
                Next
                ' Adds three smaller black shapes on top of the red triangle.
                drawSubTriangle(9, 4, 8)
                drawSubTriangle(5, 12, 16)
                drawSubTriangle(13, 12, 16)
        End Select
        PictureBox1.Invalidate()
    End Sub
    Private Sub drawSubTriangle(ByVal startColumn As Integer, ByVal startRow As Integer, ByVal endRow As Integer)
        ' For (9,4,8), this fills row 4 at column 9, then row 8 at 9, row 7 at 9 and 10, and row 6
        ' at 8 to 10. It then adds row 8 at columns 7 and 11.
        Dim column = startColumn
        fillCell(Color.Black, column, startRow)
        For row = endRow To startRow + 2 Step -1
            For x = 0 To endRow - row
                fillCell(Color.Black, column + x, row)
            Next
            If row Mod 2 = 1 Then column = column - 1
        Next
        fillCell(Color.Black, startColumn - 2, endRow)
        fillCell(Color.Black, startColumn + 2, endRow)
    End Sub
End Class
