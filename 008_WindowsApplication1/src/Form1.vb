' Converts a typed amount between units of weight or length and shows the working with raised
' exponents. Loading builds a unit table, and choosing a category filters it into the two unit
' boxes. The button converts through grams or metres and formats each figure with
' getScientificNotation; writing that text raises TextChanged, which raises each exponent.
Imports System.Text.RegularExpressions

Public Class Form1
    ''' <summary>
    ''' Unit table: type is W or M, and unitValue is how many of that unit make one gram or one
    ''' metre.
    ''' </summary>
    Dim dt As New DataTable

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.DoubleBuffered = True

        ' Skip(1) drops the program path, and the remaining arguments are joined with single
        ' spaces. Unless they read exactly Maths Revision V1.0, End closes the program.
        Dim allArgs = Environment.GetCommandLineArgs.Skip(1).ToArray
        If allArgs.Length = 0 OrElse String.Join(" ", allArgs) <> "Maths Revision V1.0" Then
            End
        End If

        dt.Columns.Add("type")
        dt.Columns.Add("unit")
        dt.Columns.Add("unitValue", GetType(Decimal))

        dt.Rows.Add({"W", "Microgram (µg)", 1000000})
        dt.Rows.Add({"W", "Milligram (mg)", 1000})
        dt.Rows.Add({"W", "Gram (g)", 1})
        dt.Rows.Add({"W", "Kilogram (kg)", 0.001})
        dt.Rows.Add({"W", "Tonne (t)", 0.000001})

        dt.Rows.Add({"M", "Micrometre (µm)", 1000000})
        dt.Rows.Add({"M", "Millimetre (mm)", 1000})
        dt.Rows.Add({"M", "Centimetre (cm)", 100})
        dt.Rows.Add({"M", "Metre (m)", 1})
        dt.Rows.Add({"M", "Kilometre (km)", 0.001})

        ComboBox1.DataSource = {"Weight", "Measurement"}
    End Sub

    Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        For x As Integer = 0 To Me.Width Step 25
            e.Graphics.DrawLine(Pens.LightGray, x, 0, x, Me.Height)
        Next
        For y As Integer = 0 To Me.Height Step 25
            e.Graphics.DrawLine(Pens.LightGray, 0, y, Me.Width, y)
        Next

    End Sub


    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        ' The first letter of Weight or Measurement, W or M, matches the type column. Each box
        ' gets its own view because boxes bound to one source share a position, so picking a unit
        ' in one would move the other.
        Dim filteredTable As New DataView(dt, "type='" & ComboBox1.Text.Substring(0, 1) & "'", "", DataViewRowState.CurrentRows)

        ComboBox2.DataSource = filteredTable
        ComboBox2.DisplayMember = "unit"
        ComboBox2.ValueMember = "unitValue"

        Dim filteredTable2 As New DataView(dt, "type='" & ComboBox1.Text.Substring(0, 1) & "'", "", DataViewRowState.CurrentRows)

        ComboBox3.DataSource = filteredTable2
        ComboBox3.DisplayMember = "unit"
        ComboBox3.ValueMember = "unitValue"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim value As Decimal
        Dim baseValue As Decimal

        ' Text that does not parse as a Decimal leaves the output unchanged.
        If Decimal.TryParse(TextBox1.Text, value) Then

            If ComboBox1.SelectedIndex = 0 Then

                ' Converting 5 kilograms to milligrams gives 5 / 0.001 = 5000 g, then 5000 * 1000
                ' = 5000000. The regex takes the abbreviation between the parentheses of the unit
                ' text, such as kg.
                baseValue = value / CDec(ComboBox2.SelectedValue)
                TransparentRichTextBox1.Text = String.Format("{0}{1} divided by ({2}) = ({3})g{4}({3})g times ({5}) = ({7}){6}", value, New Regex("(?<=\().+(?=\))").Match(ComboBox2.Text).Value, getScientificNotation(ComboBox2.SelectedValue), getScientificNotation(baseValue), Environment.NewLine, getScientificNotation(ComboBox3.SelectedValue), New Regex("(?<=\().+(?=\))").Match(ComboBox3.Text).Value, getScientificNotation(baseValue * CDec(ComboBox3.SelectedValue)))
            Else

                baseValue = value / CDec(ComboBox2.SelectedValue)
                TransparentRichTextBox1.Text = String.Format("{0}{1} divided by ({2}) = ({3})m{4}({3})m times ({5}) = ({7}){6}", value, New Regex("(?<=\().+(?=\))").Match(ComboBox2.Text).Value, getScientificNotation(ComboBox2.SelectedValue), getScientificNotation(baseValue), Environment.NewLine, getScientificNotation(ComboBox3.SelectedValue), New Regex("(?<=\().+(?=\))").Match(ComboBox3.Text).Value, getScientificNotation(baseValue * CDec(ComboBox3.SelectedValue)))
            End If
        End If


    End Sub

    ''' <summary>
    ''' ctr starts at 1, so each branch subtracts from it to get the exponent. Negative input
    ''' recurses on its absolute value.
    ''' </summary>
    Private Function getScientificNotation(ByVal srcValue As Decimal) As String
        Dim ctr As Integer = 1

        If srcValue = 0 Then
            Return "0 * 10^0"
        End If
        If srcValue < 0 Then
            Return "-" & getScientificNotation(-srcValue)
        End If

        If srcValue < 1 Then
            GoTo EVALUATE_THIS
        End If

FORWARD:
        ' Divides until the mantissa is below 10. For 1000, it passes 100, 10 and 1, and ctr
        ' reaches 4, giving 1 * 10^3.
        If srcValue / 10 >= 1 Then
            srcValue /= 10
            ctr += 1
            GoTo FORWARD
        End If
        Dim x = srcValue.ToString.TrimEnd("0", ".")
        Return x & " * 10^" & (ctr - 1).ToString
EVALUATE_THIS:
        ' The mantissa can land on exactly 10. For 0.001, the loop stops at 10 with ctr 5, the
        ' exponent is -(5 - 2) = -3, and TrimEnd turns 10 into 1. For 0.5, it stops at 5 with ctr
        ' 2, giving 5 * 10^-1.
        srcValue *= 10
        ctr += 1

        If srcValue * 10 <= 10 Then
            GoTo EVALUATE_THIS
        End If
        Dim x2 = srcValue.ToString.TrimEnd("0", ".")

        Return x2 & " * 10^" & If(srcValue = 10, (-(ctr - 2)).ToString, (-(ctr - 1)).ToString)

    End Function

    Private Sub TransparentRichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransparentRichTextBox1.TextChanged
        Dim regex As New Regex("\^(\-?\d+)")

        Dim lstMatches = regex.Matches(TransparentRichTextBox1.Text).Cast(Of Match).ToArray

        ' Walks the matches from the end because each replacement drops the caret and shifts every
        ' later index. Earlier indexes stay valid. Each replacement raises TextChanged again, so the
        ' handler is off until the loop ends.
        RemoveHandler TransparentRichTextBox1.TextChanged, AddressOf TransparentRichTextBox1_TextChanged
        For i As Integer = lstMatches.Count - 1 To 0 Step -1
            TransparentRichTextBox1.SelectionStart = lstMatches(i).Index
            TransparentRichTextBox1.SelectionLength = lstMatches(i).Length
            ' Replacing the selection with group 1 drops the caret and raises the digits 7 pixels.
            ' The offset is then reset to keep later text on the baseline.
            TransparentRichTextBox1.SelectionCharOffset = 7
            TransparentRichTextBox1.SelectedText = lstMatches(i).Groups(1).Value
            TransparentRichTextBox1.SelectionCharOffset = 0
        Next
        AddHandler TransparentRichTextBox1.TextChanged, AddressOf TransparentRichTextBox1_TextChanged
    End Sub
End Class
