''' <summary>
''' Converts a positive amount between units of area or of volume, shows the result, and draws the
''' chain of units between the two chosen ones with the factor for each step. The Area and Volume
''' menu items fill both combo boxes and set conversion, which Button1_Click reads to pick the unit
''' and factor arrays. Form1_Load clicks Area so that state exists before any conversion.
''' Button1_Click multiplies or divides by the product from getFactor, formats it with formatNumber
''' and resizes PictureBox1, whose Resize handler resizes the form.
''' </summary>
Public Class Form1

    Dim areas As String() = {"km²", "ha", "m²", "cm²", "mm²"}
    ''' <summary>
    ''' Entry i is the factor from unit i to unit i+1, so there is one entry fewer than units: km²
    ''' to ha is 100, ha to m² is 10000.
    ''' </summary>
    Dim areasFactors As Integer() = {100, 10000, 10000, 100}
    Dim volumes As String() = {"m³", "l", "cl", "cm³ or ml", "mm³"}
    Dim volumesFactors As Integer() = {1000, 100, 10, 1000}
    ''' <summary>
    ''' Set only by the menu handler; Button1_Click treats any value but "area" as volume.
    ''' </summary>
    Dim conversion As String
    ''' <summary>
    ''' Arrow ends for each gap between neighbouring ovals: gap i runs from x 77+100i to 122+100i,
    ''' matching ovals drawn every 100 pixels from x 12, so five units give four gaps.
    ''' </summary>
    Dim linePoints(,) As Point = {{New Point(77, 30), New Point(122, 30)}, {New Point(177, 30), New Point(222, 30)}, {New Point(277, 30), New Point(322, 30)}, {New Point(377, 30), New Point(422, 30)}}

    Private Sub ToolStripMenuItems_Click(sender As Object, e As EventArgs) Handles AreaToolStripMenuItem.Click, VolumeToolStripMenuItem.Click
        Dim tsmi = DirectCast(sender, ToolStripMenuItem)

        ' When the item ends up checked, the other Measure item is unchecked; when it ends up
        ' unchecked it is checked again, so one measure stays selected.
        If tsmi.Checked = True Then
            Dim other = MeasureToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem) _
                    .First(Function(mi) mi IsNot tsmi)
            other.Checked = False
        Else
            tsmi.Checked = True
        End If

        If tsmi Is AreaToolStripMenuItem Then
            ' Each combo box gets its own copy, because two controls bound to one list share a
            ' binding position and would change each other's selection.
            ComboBox1.DataSource = areas.Clone()
            ComboBox2.DataSource = areas.Clone()
            conversion = "area"
        Else
            ComboBox1.DataSource = volumes.Clone()
            ComboBox2.DataSource = volumes.Clone()
            conversion = "volume"
        End If

        TextBox1.Clear()
        TextBox1.Focus()

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim args = Environment.GetCommandLineArgs().Skip(1).ToArray()
        ' End stops the application unless the arguments after the program path are exactly this
        ' text.
        If args.Length = 0 OrElse String.Join(" ", args) <> "Maths Revision V1.0" Then End
        ' Fills the combo boxes and sets conversion to "area" before Button1 can be used.
        AreaToolStripMenuItem.PerformClick()

    End Sub

    Private Sub Form1_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

        For x As Integer = 0 To Me.Width Step 25
            e.Graphics.DrawLine(Pens.LightGray, x, 0, x, Me.Height)
        Next

        For y As Integer = 0 To Me.Height Step 25
            e.Graphics.DrawLine(Pens.LightGray, 0, y, Me.Width, y)
        Next

    End Sub

    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint

        If PictureBox1.Image Is Nothing Then

            ' The grid is drawn only while no diagram is shown. Starting at 25 - (Left Mod 25)
            ' aligns the columns with the form's grid; for Left = 137 the first line is at x 13,
            ' drawn at 12.
            For x As Integer = (25 - (PictureBox1.Left Mod 25)) To PictureBox1.Width Step 25
                e.Graphics.DrawLine(Pens.LightGray, x - 1, 0, x - 1, PictureBox1.Height)
            Next

            For y As Integer = (25 - PictureBox1.Top) To PictureBox1.Height Step 25
                e.Graphics.DrawLine(Pens.LightGray, 0, y - 1, PictureBox1.Width, y - 1)
            Next

        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim value As Decimal

        ' Unparsable, zero or negative input leaves the previous result and diagram as they were.
        If Decimal.TryParse(TextBox1.Text, value) AndAlso value > 0 Then

            If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
            PictureBox1.Image = Nothing

            Dim bmp As Bitmap = Nothing

            Dim chainUnits As String() = Nothing
            Dim measurements As String() = Nothing
            Dim factors As Integer() = Nothing
            Dim multiplyPen As Pen = Nothing
            Dim dividePen As Pen = Nothing

            Using redPen = New Pen(Color.Red, 1.0F), bluePen = New Pen(Color.SteelBlue, 1.0F)

                If conversion = "area" Then

                    ' Same indices leave chainUnits as Nothing, so no diagram is drawn and the
                    ' result equals the input.
                    If ComboBox2.SelectedIndex > ComboBox1.SelectedIndex Then
                        ' The chain runs from the lower index to the higher one inclusive, e.g.
                        ' km² (0) to m² (2) gives km², ha, m²; converting down the list makes the
                        ' multiply arrows red.
                        chainUnits = areas.Skip(ComboBox1.SelectedIndex).Take(ComboBox2.SelectedIndex + 1 - ComboBox1.SelectedIndex).ToArray()
                        measurements = areas
                        factors = areasFactors
                        multiplyPen = redPen
                        dividePen = bluePen
                    ElseIf ComboBox1.SelectedIndex > ComboBox2.SelectedIndex Then
                        ' Converting up the list takes the slice from the target's index and swaps
                        ' the colours, so red still marks the arrows in the conversion's
                        ' direction.
                        chainUnits = areas.Skip(ComboBox2.SelectedIndex).Take(ComboBox1.SelectedIndex + 1 - ComboBox2.SelectedIndex).ToArray()
                        measurements = areas
                        factors = areasFactors
                        multiplyPen = bluePen
                        dividePen = redPen
                    End If

                Else

                    If ComboBox2.SelectedIndex > ComboBox1.SelectedIndex Then
                        chainUnits = volumes.Skip(ComboBox1.SelectedIndex).Take(ComboBox2.SelectedIndex + 1 - ComboBox1.SelectedIndex).ToArray()
                        measurements = volumes
                        factors = volumesFactors
                        multiplyPen = redPen
                        dividePen = bluePen
                    ElseIf ComboBox1.SelectedIndex > ComboBox2.SelectedIndex Then
                        chainUnits = volumes.Skip(ComboBox2.SelectedIndex).Take(ComboBox1.SelectedIndex + 1 - ComboBox2.SelectedIndex).ToArray()
                        measurements = volumes
                        factors = volumesFactors
                        multiplyPen = bluePen
                        dividePen = redPen
                    End If

                End If

                ' Left edge of the next oval; it ends at 12 + 100 per unit, or stays 12 when no
                ' diagram is drawn.
                Dim x As Integer = 12

                If chainUnits IsNot Nothing Then

                    ' 499 pixels holds all five ovals, since the last one ends at 12 + 400 + 75 =
                    ' 487.
                    bmp = New Bitmap(499, PictureBox1.Height)

                    Dim graphics1 = Graphics.FromImage(bmp)

                    graphics1.Clear(Color.FromArgb(200, 220, 240))

                    For Each m As String In chainUnits

                        Dim rct = New Rectangle(x, 25, 75, 30)
                        graphics1.FillEllipse(Brushes.White, rct)
                        graphics1.DrawEllipse(Pens.SteelBlue, rct)
                        Dim h As Integer = 22, w As Integer = 56
                        Dim dx As Integer = (75 - w) \ 2, dy As Integer = (30 - h) \ 2
                        Dim rct2 = New Rectangle(x + dx, 25 + dy, w, h)
                        Dim sf As New StringFormat
                        sf.Alignment = StringAlignment.Center
                        sf.LineAlignment = StringAlignment.Center
                        graphics1.DrawString(m, Font, Brushes.SteelBlue, rct, sf)
                        x += 100

                    Next

                    Dim arrowPath = New Drawing2D.GraphicsPath

                    ' A small triangle with its tip at the origin, where the cap meets the line's
                    ' end.
                    arrowPath.AddLine(0, 0, 2, -5)
                    arrowPath.AddLine(0, 0, -2, -5)
                    arrowPath.AddLine(-2, -5, 2, -5)

                    ' multiplyPen gets the arrowhead at its end and dividePen at its start, so the
                    ' top arrows point right and the bottom ones point left.
                    multiplyPen.CustomEndCap = New Drawing2D.CustomLineCap(arrowPath, Nothing)
                    dividePen.CustomStartCap = New Drawing2D.CustomLineCap(arrowPath, Nothing)

                    Using multiplyBrush = New SolidBrush(multiplyPen.Color), divideBrush = New SolidBrush(dividePen.Color)
                        ' One arrow pair per gap, so n units use linePoints rows 0 to n - 2.
                        For i = 0 To chainUnits.GetUpperBound(0) - 1

                            ' The top curve rises to y 23, above the ovals that start at y 25,
                            ' with its label at y 15; the bottom curve dips to y 57, below their
                            ' bottom at 55, with its label at y 65.
                            graphics1.DrawCurve(multiplyPen, {linePoints(i, 0), New Point(linePoints(i, 0).X + 12, 23), New Point(linePoints(i, 0).X + 32, 23), linePoints(i, 1)})
                            ' The factor for the gap to the right of unit chainUnits(i).
                            Dim n = factors(Array.IndexOf(measurements, chainUnits(i))).ToString()
                            Dim textSize = graphics1.MeasureString(n, Font)
                            graphics1.DrawString("* " + n, Font, multiplyBrush, (linePoints(i, 0).X + 16) - textSize.Width / 2, 15 - textSize.Height / 2)

                            graphics1.DrawCurve(dividePen, {New Point(linePoints(i, 0).X, 50), New Point(linePoints(i, 0).X + 12, 57), New Point(linePoints(i, 0).X + 32, 57), New Point(linePoints(i, 1).X, 50)})
                            graphics1.DrawString("/ " + n, Font, divideBrush, (linePoints(i, 0).X + 16) - textSize.Width / 2, 65 - textSize.Height / 2)

                        Next
                    End Using
                    graphics1.Dispose()

                End If

                ' For equal units bmp is Nothing, which clears the old diagram so
                ' PictureBox1_Paint draws the grid again.
                PictureBox1.Image = bmp
                ' Five units give 512 - 13 = 499, the bitmap width; three units give 299 and the
                ' empty case -1, both raised to 343.
                PictureBox1.Width = Math.Max(x - 13, 343)

            End Using

            ' Down the list the amount is multiplied by the product of the steps between the
            ' units, e.g. 2 km² to m² uses 100 and 10000, giving 2,000,000.
            If ComboBox2.SelectedIndex > ComboBox1.SelectedIndex Then
                Dim factor As Long
                If conversion = "area" Then
                    factor = getFactor(areasFactors.Skip(ComboBox1.SelectedIndex).Take(ComboBox2.SelectedIndex - ComboBox1.SelectedIndex).ToArray())
                    Label4.Text = String.Format("Equals: {0} {1}", formatNumber(value * factor), ComboBox2.Text)
                Else  'volume
                    factor = getFactor(volumesFactors.Skip(ComboBox1.SelectedIndex).Take(ComboBox2.SelectedIndex - ComboBox1.SelectedIndex).ToArray())
                    Label4.Text = String.Format("Equals: {0} {1}", formatNumber(value * factor), ComboBox2.Text)
                End If
            ElseIf ComboBox1.SelectedIndex > ComboBox2.SelectedIndex Then
                ' Up the list it is divided instead: 5000 cm³ or ml to l uses volume steps 100 and
                ' 10, giving 5000 / 1000 = 5.
                Dim factor As Long
                If conversion = "area" Then
                    factor = getFactor(areasFactors.Skip(ComboBox2.SelectedIndex).Take(ComboBox1.SelectedIndex - ComboBox2.SelectedIndex).ToArray())
                    Label4.Text = String.Format("Equals: {0} {1}", formatNumber(value / factor), ComboBox2.Text)
                Else  'volume
                    factor = getFactor(volumesFactors.Skip(ComboBox2.SelectedIndex).Take(ComboBox1.SelectedIndex - ComboBox2.SelectedIndex).ToArray())
                    Label4.Text = String.Format("Equals: {0} {1}", formatNumber(value / factor), ComboBox2.Text)
                End If
            Else
                Label4.Text = String.Format("Equals: {0} {1}", formatNumber(value), ComboBox2.Text)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Multiplies the step factors. It reads a(0), so the array must not be empty, which holds
    ''' because callers pass it only when the indices differ. Long fits all four area steps, 100 *
    ''' 10000 * 10000 * 100 = 10^12, which Integer cannot.
    ''' </summary>
    Private Function getFactor(a As Integer()) As Long

        Dim n As Long = a(0)

        For k As Integer = 1 To a.GetUpperBound(0)
            n *= a(k)
        Next

        Return n

    End Function

    Private Function formatNumber(number As Decimal) As String

        ' Invariant-culture text always uses a dot, so splitting on it isolates the whole part.
        Dim numberStr = number.ToString(Globalization.CultureInfo.InvariantCulture)
        Dim whole As Decimal = numberStr.Split("."c)(0)
        Dim fraction As Decimal = number - whole
        ' Decimal subtraction keeps the scale, so 1234.5600 gives 0.5600, then ".5600" once the
        ' leading zero goes and ".56" after the loop below; inner zeros stay, so 0.000000000001
        ' keeps ".000000000001".
        Dim fractionStr = fraction.ToString().TrimStart("0"c)
        'trim zeros from end of fraction
        While fractionStr.EndsWith("0") : fractionStr = fractionStr.Substring(0, fractionStr.Length - 1) : End While
        ' A zero fraction trims down to the decimal separator alone or to "", and neither should be
        ' shown.
        If fractionStr = Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator Then fractionStr = ""
        ' The whole part gets the current culture's group separators, e.g. 1,234 followed by .56.
        Dim formattedNbr = whole.ToString("n0") + If(fractionStr = "", "", fractionStr)
        If formattedNbr.EndsWith(".00") Then formattedNbr = formattedNbr.Substring(0, formattedNbr.Length - 3)
        Return formattedNbr

    End Function

    Private Sub PictureBox1_Resize(sender As Object, e As EventArgs) Handles PictureBox1.Resize

        ' The client width follows the picture box plus 31 pixels, so the form grows and shrinks
        ' with the diagram.
        SetClientSizeCore(PictureBox1.Width + 31, ClientSize.Height)

    End Sub

End Class
