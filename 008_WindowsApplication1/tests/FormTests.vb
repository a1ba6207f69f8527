Imports WindowsApplication1

''' <summary>
''' Each test opens a fresh Form1 and reads its results only from controls the user would see: the
''' unit lists and the working in the rich text box.
''' </summary>
Public Class FormTests

    ''' <summary>
    ''' Picks the source unit in ComboBox2 and the target unit in ComboBox3, types the value into a
    ''' cleared TextBox1, presses Button1 and returns the working shown.
    ''' </summary>
    Private Function Convert(form As Form1, value As String, source As String, target As String) As String
        form.ComboBox2.Text = source
        form.ComboBox3.Text = target
        form.TextBox1.Clear()
        Pupil.Type(form.TextBox1, value)
        Pupil.Click(form.Button1)
        Return form.TransparentRichTextBox1.Text
    End Function

    ' The offset of each character that is not 0, as "char:offset".
    Private Function Raised(box As TransparentRichTextBox) As String()
        Dim found As New List(Of String)
        For i = 0 To box.TextLength - 1
            ' A one-character selection makes SelectionCharOffset return that character's stored
            ' offset; with nothing selected it would return the caret's offset instead.
            box.Select(i, 1)
            If box.SelectionCharOffset <> 0 Then found.Add(box.Text(i) & ":" & box.SelectionCharOffset)
        Next
        Return found.ToArray()
    End Function

    <Fact>
    Public Sub WeightAndMeasurementFillBothUnitLists()
        Using form = Pupil.Open(New Form1)
            Dim weights = {"Microgram (µg)", "Milligram (mg)", "Gram (g)", "Kilogram (kg)", "Tonne (t)"}
            ' The items are DataRowView rows, so the text compared is each row's "unit" column.
            Assert.Equal(weights, form.ComboBox2.Items.Cast(Of DataRowView).Select(Function(r) r("unit")))
            Assert.Equal(weights, form.ComboBox3.Items.Cast(Of DataRowView).Select(Function(r) r("unit")))
            form.ComboBox1.SelectedIndex = 1
            Pupil.Settle()
            Dim lengths = {"Micrometre (µm)", "Millimetre (mm)", "Centimetre (cm)", "Metre (m)", "Kilometre (km)"}
            Assert.Equal(lengths, form.ComboBox2.Items.Cast(Of DataRowView).Select(Function(r) r("unit")))
            Assert.Equal(lengths, form.ComboBox3.Items.Cast(Of DataRowView).Select(Function(r) r("unit")))
        End Using
    End Sub

    <Fact>
    Public Sub ConvertShowsTheWeightWorkingWithRaisedExponents()
        Using form = Pupil.Open(New Form1)
            Assert.Equal("5kg divided by (1 * 10-3) = (5 * 103)g" & Environment.NewLine & "(5 * 103)g times (1 * 103) = (5 * 106)mg",
                         Convert(form, "5", "Kilogram (kg)", "Milligram (mg)"))
            ' Only exponent digits and their minus signs are raised, 7 pixels each: "-" and "3" of
            ' 10-3 and the "3" of 103 on the first line, then "3", "3" and "6" on the second.
            Assert.Equal({"-:7", "3:7", "3:7", "3:7", "3:7", "6:7"}, Raised(form.TransparentRichTextBox1))
        End Using
    End Sub

    <Fact>
    Public Sub ConvertWorksForLengthsAndTextLeavesTheWorkingAsItWas()
        Using form = Pupil.Open(New Form1)
            form.ComboBox1.SelectedIndex = 1
            Dim working = Convert(form, "250", "Centimetre (cm)", "Kilometre (km)")
            Assert.Equal("250cm divided by (1 * 102) = (2.5 * 100)m" & Environment.NewLine & "(2.5 * 100)m times (1 * 10-3) = (2.5 * 10-3)km", working)
            ' The base "10" is never raised: 102 gives "2", 100 gives "0", and each 10-3 gives "-"
            ' and "3".
            Assert.Equal({"2:7", "0:7", "0:7", "-:7", "3:7", "-:7", "3:7"}, Raised(form.TransparentRichTextBox1))
            ' Text that is not a number leaves the previous working in the box unchanged.
            Assert.Equal(working, Convert(form, "abc", "Metre (m)", "Millimetre (mm)"))
            ' Between two metric steps that meet at the metre, a same-unit step shows as a factor
            ' of 1 * 100.
            Assert.Equal("5mm divided by (1 * 103) = (5 * 10-3)m" & Environment.NewLine & "(5 * 10-3)m times (1 * 100) = (5 * 10-3)m",
                         Convert(form, "5", "Millimetre (mm)", "Metre (m)"))
        End Using
    End Sub

End Class
