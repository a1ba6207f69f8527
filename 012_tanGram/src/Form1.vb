' Shows a fixed figure of lettered points on a 25-pixel grid, lets the user pick a category of
' geometric fact from a combo box and then a specific fact from a list box, and highlights that
' fact on the drawing. Load fills one in-memory table with every fact; the combo binds to its
' distinct categories, and the list binds to a filtered view of it. Each list selection
' invalidates the form, and Paint reads the selected row and draws it. Paint finds the points a
' row's letters name by looking up the public fields "pt" plus each letter through reflection.
Imports System.Windows.Forms

Public Class Form1
    ''' <summary>
    ''' These must stay public fields named "pt" plus one letter, because Paint finds them with
    ''' GetType.GetField, which by default only returns public members. Renaming one or making it
    ''' private makes that lookup return Nothing.
    ''' </summary>
    Public ptA, ptB, ptC, ptD, ptE, ptF, ptG, ptH, ptI, ptJ As Point

    ''' <summary>
    ''' Columns are type (category), coordinates (the text shown in the list) and, for right angles
    ''' only, the vertex and a second point used to draw the corner mark. Every other row leaves
    ''' both Point columns DBNull.
    ''' </summary>
    Private dt As New DataTable
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim commandLineArgs As String() = System.Environment.GetCommandLineArgs.Skip(1).ToArray
        ' The program ends at once unless its arguments, joined with single spaces, equal this
        ' exact string.
        If commandLineArgs.Length = 0 OrElse String.Join(" ", commandLineArgs) <> "Maths Revision V1.0" Then End

        ' Double buffering avoids flicker, since every list selection triggers a full repaint of
        ' grid, figure and highlight.
        Me.DoubleBuffered = True

        ' Every coordinate is a multiple of 25, so each point sits on a line of the grid drawn in
        ' Paint.
        ptA = New Point(25, 25) : ptB = New Point(225, 25) : ptC = New Point(225, 225) : ptD = New Point(25, 225)
        ptE = New Point(75, 175) : ptF = New Point(125, 125) : ptG = New Point(175, 75) : ptH = New Point(125, 225) : ptI = New Point(175, 175) : ptJ = New Point(225, 125)

        dt.Columns.Add("type")
        dt.Columns.Add("coordinates")
        dt.Columns.Add("pointAt", GetType(Point))
        dt.Columns.Add("pointAt2", GetType(Point))

        ' The second Point is the vertex shifted toward the inside of the angle. Paint uses it as
        ' the far corner of the small square that marks the right angle.
        dt.Rows.Add("Right Angles", "ABC", ptB, ptB.offsetPoint(-20, 20))
        dt.Rows.Add("Right Angles", "BCD", ptC, ptC.offsetPoint(-20, -20))
        dt.Rows.Add("Right Angles", "CDA", ptD, ptD.offsetPoint(20, -20))
        dt.Rows.Add("Right Angles", "DAB", ptA, ptA.offsetPoint(20, 20))

        dt.Rows.Add("Right Angles", "AFB", ptF, ptF.offsetPoint(0, -28))
        dt.Rows.Add("Right Angles", "GFI", ptF, ptF.offsetPoint(28, 0))
        dt.Rows.Add("Right Angles", "EFI", ptF, ptF.offsetPoint(0, 28))
        dt.Rows.Add("Right Angles", "AFE", ptF, ptF.offsetPoint(-28, 0))

        dt.Rows.Add("Right Angles", "FIH", ptI, ptI.offsetPoint(-28, 0))
        dt.Rows.Add("Right Angles", "EHI", ptH, ptH.offsetPoint(0, -28))
        dt.Rows.Add("Right Angles", "FEH", ptE, ptE.offsetPoint(28, 0))
        dt.Rows.Add("Right Angles", "DEH", ptE, ptE.offsetPoint(0, 28))
        dt.Rows.Add("Right Angles", "FIJ", ptI, ptI.offsetPoint(0, -28))
        dt.Rows.Add("Parallel lines", "AD || GI")
        dt.Rows.Add("Parallel lines", "GI || BC")
        dt.Rows.Add("Parallel lines", "AD || BC")
        dt.Rows.Add("Parallel lines", "AB || DC")
        dt.Rows.Add("Parallel lines", "DB || HJ")
        dt.Rows.Add("Parallel lines", "AI || EH")
        dt.Rows.Add("Perpendicular lines", "AB ┴ BC")
        dt.Rows.Add("Perpendicular lines", "AB ┴ AD")
        dt.Rows.Add("Perpendicular lines", "BC ┴ CD")
        dt.Rows.Add("Perpendicular lines", "CD ┴ DA")
        dt.Rows.Add("Perpendicular lines", "DB ┴ FA")
        dt.Rows.Add("Perpendicular lines", "AI ┴ FB")
        dt.Rows.Add("Perpendicular lines", "BD ┴ FI")
        dt.Rows.Add("Perpendicular lines", "BD ┴ EH")
        dt.Rows.Add("Perpendicular lines", "AI ┴ FD")
        dt.Rows.Add("Triangles", "ABD")
        dt.Rows.Add("Triangles", "ABF")
        dt.Rows.Add("Triangles", "AFD")
        dt.Rows.Add("Triangles", "DBC")
        dt.Rows.Add("Triangles", "DEH")
        dt.Rows.Add("Triangles", "FGI")
        dt.Rows.Add("Triangles", "HJC")
        dt.Rows.Add("Squares", "ABCD")
        dt.Rows.Add("Squares", "FIHE")
        dt.Rows.Add("Parallelogram", "BJIG")
        dt.Rows.Add("Trapezia", "DHIF")
        dt.Rows.Add("Trapezia", "EHIG")
        dt.Rows.Add("Trapezia", "DBJH")
        dt.Rows.Add("Trapezia", "BJHE")
        dt.Rows.Add("Trapezia", "DGIH")
        dt.Rows.Add("Congruent Shapes", "ABF || AFD")
        dt.Rows.Add("Congruent Shapes", "DEH || GFI")

        ' ToTable(True, "type") keeps one row per distinct type. Paint's Select Case numbers
        ' assume the categories come out in the order they were first added, from Right Angles as
        ' 0 to Congruent Shapes as 7.
        Dim dv As New DataView(dt, "", Nothing, DataViewRowState.CurrentRows)
        ComboBox1.DisplayMember = "type"
        ComboBox1.DataSource = dv.ToTable(True, "type")

    End Sub

    Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Grid lines every 25 pixels match the spacing of the point coordinates.
        For x As Integer = 0 To Me.Width Step 25
            e.Graphics.DrawLine(Pens.LightGray, x, 0, x, Me.Height)
        Next
        For y As Integer = 0 To Me.Height Step 25
            e.Graphics.DrawLine(Pens.LightGray, 0, y, Me.Width, y)
        Next

        e.Graphics.DrawLine(Pens.SteelBlue, ptA, ptB)
        e.Graphics.DrawLine(Pens.SteelBlue, ptB, ptC)
        e.Graphics.DrawLine(Pens.SteelBlue, ptC, ptD)
        e.Graphics.DrawLine(Pens.SteelBlue, ptD, ptA)

        e.Graphics.DrawLine(Pens.SteelBlue, ptD, ptB)
        e.Graphics.DrawLine(Pens.SteelBlue, ptA, ptI)
        e.Graphics.DrawLine(Pens.SteelBlue, ptE, ptH)
        e.Graphics.DrawLine(Pens.SteelBlue, ptH, ptJ)
        e.Graphics.DrawLine(Pens.SteelBlue, ptG, ptI)

        ' The size of "A" is used to offset every label, so labels on the left or top of a point
        ' are shifted by its width or height and sit clear of the lines.
        Dim s As SizeF = e.Graphics.MeasureString("A", Me.Font)
        e.Graphics.DrawString("A", Me.Font, Brushes.Black, 25 - s.Width, 25 - s.Height)
        e.Graphics.DrawString("B", Me.Font, Brushes.Black, 225, 25 - s.Height)
        e.Graphics.DrawString("C", Me.Font, Brushes.Black, 225, 225)
        e.Graphics.DrawString("D", Me.Font, Brushes.Black, 25 - s.Width, 225)

        e.Graphics.DrawString("E", Me.Font, Brushes.Black, 75 - s.Width, 175 - s.Height)
        e.Graphics.DrawString("F", Me.Font, Brushes.Black, 125 - (s.Width / 2) + 1, 125 - s.Height)
        e.Graphics.DrawString("G", Me.Font, Brushes.Black, 175 - s.Width, 75 - s.Height)
        e.Graphics.DrawString("H", Me.Font, Brushes.Black, 125 - (s.Width / 2) + 1, 225)
        e.Graphics.DrawString("I", Me.Font, Brushes.Black, 175, 175)
        e.Graphics.DrawString("J", Me.Font, Brushes.Black, 225, 125 - (s.Height / 2))

        Dim pnLines As New Pen(Color.LimeGreen, 2)
        Select Case ComboBox1.SelectedIndex
            Case 0
                If CType(ListBox1.SelectedItem, DataRowView)("pointAt") IsNot DBNull.Value And CType(ListBox1.SelectedItem, DataRowView)("pointAt2") IsNot DBNull.Value Then
                    Dim pt As Point = CType(ListBox1.SelectedItem, DataRowView)("pointAt")
                    Dim pt2 As Point = CType(ListBox1.SelectedItem, DataRowView)("pointAt2")
                    ' These locals hide the fields of the same name. The reflection lookups in
                    ' later cases still read the fields, not these.
                    Dim ptA, ptB As New Point
                    ' The two points are the ends of a segment through the midpoint of pt and pt2,
                    ' perpendicular to it and as long as it, so pt, ptA, pt2 and ptB form a square
                    ' with diagonal pt–pt2. For example, pt (225,25) and pt2 (205,45) give
                    ' midpoint (215,35), ptA (205,25) and ptB (225,45). The Double results are
                    ' rounded when stored in the Integer coordinates.
                    ptA.X = ((pt.X + pt2.X) / 2 + (pt.Y - pt2.Y) / 2)
                    ptA.Y = (pt.Y + pt2.Y) / 2 + ((pt2.X - pt.X) / 2)
                    ptB.X = ((pt.X + pt2.X) / 2 - (pt.Y - pt2.Y) / 2)
                    ptB.Y = (pt.Y + pt2.Y) / 2 - ((pt2.X - pt.X) / 2)

                    ' Only the two sides meeting at pt2 are drawn, giving the usual square corner
                    ' mark inside the angle.
                    e.Graphics.DrawLines(pnLines, {ptA, pt2, ptB})
                End If
            Case 1
                ' A row such as "AD || GI" splits into "AD" and "GI". Each letter is turned into a
                ' field name, such as ptA, and both segments are drawn.
                Dim ln() As String = ListBox1.Text.Split(New String() {" || "}, StringSplitOptions.None)
                If ln.Length < 2 Then Exit Sub
                If ln(0).Length <> 2 Then Exit Sub
                Dim ptA As Point = Me.GetType.GetField("pt" & ln(0).Substring(0, 1)).GetValue(Me)
                Dim ptB As Point = Me.GetType.GetField("pt" & ln(0).Substring(1, 1)).GetValue(Me)
                e.Graphics.DrawLine(pnLines, ptA, ptB)
                Dim ptC As Point = Me.GetType.GetField("pt" & ln(1).Substring(0, 1)).GetValue(Me)
                Dim ptD As Point = Me.GetType.GetField("pt" & ln(1).Substring(1, 1)).GetValue(Me)
                e.Graphics.DrawLine(pnLines, ptC, ptD)
            Case 2
                ' This works the same as the parallel case, but splits on the perpendicular sign
                ' between the two segment names.
                Dim ln() As String = ListBox1.Text.Split(New String() {" ┴ "}, StringSplitOptions.None)
                If ln.Length < 2 Then Exit Sub
                If ln(0).Length <> 2 Then Exit Sub
                Dim ptA As Point = Me.GetType.GetField("pt" & ln(0).Substring(0, 1)).GetValue(Me)
                Dim ptB As Point = Me.GetType.GetField("pt" & ln(0).Substring(1, 1)).GetValue(Me)
                e.Graphics.DrawLine(pnLines, ptA, ptB)
                Dim ptC As Point = Me.GetType.GetField("pt" & ln(1).Substring(0, 1)).GetValue(Me)
                Dim ptD As Point = Me.GetType.GetField("pt" & ln(1).Substring(1, 1)).GetValue(Me)
                e.Graphics.DrawLine(pnLines, ptC, ptD)
            Case 3
                ' Triangle rows carry no Point values. The three letters are read in order and the
                ' outline is closed by returning to the first point.
                If CType(ListBox1.SelectedItem, DataRowView)("pointAt") Is DBNull.Value And CType(ListBox1.SelectedItem, DataRowView)("pointAt2") Is DBNull.Value Then
                    Dim tri() As Char = ListBox1.Text.ToCharArray
                    If tri.Length <> 3 Then Exit Sub
                    Dim ptA As Point = Me.GetType.GetField("pt" & tri(0).ToString).GetValue(Me)
                    Dim ptB As Point = Me.GetType.GetField("pt" & tri(1).ToString).GetValue(Me)
                    Dim ptC As Point = Me.GetType.GetField("pt" & tri(2).ToString).GetValue(Me)
                    e.Graphics.DrawLines(pnLines, {ptA, ptB, ptC, ptA})
                End If
            ' Squares, the parallelogram and trapezia all use four-letter names, so they share one
            ' branch. The letter order must go around the shape, or the outline crosses itself.
            Case 4, 5, 6
                If CType(ListBox1.SelectedItem, DataRowView)("pointAt") Is DBNull.Value And CType(ListBox1.SelectedItem, DataRowView)("pointAt2") Is DBNull.Value Then
                    Dim sqr() As Char = ListBox1.Text.ToCharArray
                    If sqr.Length <> 4 Then Exit Sub
                    Dim ptA As Point = Me.GetType.GetField("pt" & sqr(0).ToString).GetValue(Me)
                    Dim ptB As Point = Me.GetType.GetField("pt" & sqr(1).ToString).GetValue(Me)
                    Dim ptC As Point = Me.GetType.GetField("pt" & sqr(2).ToString).GetValue(Me)
                    Dim ptD As Point = Me.GetType.GetField("pt" & sqr(3).ToString).GetValue(Me)
                    e.Graphics.DrawLines(pnLines, {ptA, ptB, ptC, ptD, ptA})
                End If
            Case 7
                ' A row such as "ABF || AFD" names two triangles. The first must have exactly
                ' three letters, and the second is read by its first three characters.
                Dim ln() As String = ListBox1.Text.Split(New String() {" || "}, StringSplitOptions.None)
                If ln.Length < 2 Then Exit Sub
                If ln(0).Length <> 3 Then Exit Sub

                ' Different colours and dash styles keep the two triangles apart where they share
                ' an edge, such as AF in ABF and AFD.
                Dim pnLinesATriangle As New Pen(Color.LimeGreen, 2)
                pnLinesATriangle.DashStyle = Drawing2D.DashStyle.Dash

                Dim ptA As Point = Me.GetType.GetField("pt" & ln(0).Substring(0, 1)).GetValue(Me)
                Dim ptB As Point = Me.GetType.GetField("pt" & ln(0).Substring(1, 1)).GetValue(Me)
                Dim ptC As Point = Me.GetType.GetField("pt" & ln(0).Substring(2, 1)).GetValue(Me)
                e.Graphics.DrawLines(pnLinesATriangle, {ptA, ptB, ptC, ptA})
                pnLinesATriangle.Dispose()

                Dim pnLinesBTriangle As New Pen(Color.Red, 2)
                pnLinesBTriangle.DashStyle = Drawing2D.DashStyle.Dot
                Dim ptD As Point = Me.GetType.GetField("pt" & ln(1).Substring(0, 1)).GetValue(Me)
                Dim ptE As Point = Me.GetType.GetField("pt" & ln(1).Substring(1, 1)).GetValue(Me)
                Dim ptF As Point = Me.GetType.GetField("pt" & ln(1).Substring(2, 1)).GetValue(Me)
                e.Graphics.DrawLines(pnLinesBTriangle, {ptD, ptE, ptF, ptD})
                pnLinesBTriangle.Dispose()
        End Select
        pnLines.Dispose()
    End Sub


    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Single quotes in the selected type are doubled so the text stays a valid string literal
        ' inside the RowFilter expression.
        Dim dv As New DataView(dt, "type = '" & ComboBox1.Text.Replace("'", "''") & "'", Nothing, DataViewRowState.CurrentRows)
        ListBox1.DisplayMember = "coordinates"
        ' Rebinding the list changes its selection. That raises the list's SelectedIndexChanged,
        ' and the highlight is repainted for the first fact of the new category.
        ListBox1.DataSource = dv
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Invalidate only queues a repaint, and Paint reads the current selections when it runs.
        Me.Invalidate()
    End Sub
End Class
