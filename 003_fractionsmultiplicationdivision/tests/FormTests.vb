Imports System.Text.RegularExpressions
Imports fractions___multiplication___division

Public Class FormTests

    ''' <summary>Clicks Step until it disables itself; returns the label shown with each drawing, the first included.</summary>
    Private Function StepToTheEnd(form As Form1) As List(Of String)
        ' The label of the first drawing is taken before any click, so the list always holds one
        ' more entry than the number of clicks.
        Dim labels As New List(Of String) From {form.Label1.Text}
        While form.Button2.Enabled
            Pupil.Click(form.Button2)
            labels.Add(form.Label1.Text)
            ' Each drawing adds an 80-pixel band below the earlier ones, so after the first click
            ' there are 2 labels and the image is 160 high.
            Assert.Equal(labels.Count * 80, form.PictureBox1.Image.Height)
        End While
        Return labels
    End Function

    ''' <summary>The answer as a pupil types it, from the whole answer line that Ctrl+Enter shows.</summary>
    Private Function Answer(form As Form1) As String
        ' Ctrl+Enter must show exactly one message, and Single fails otherwise.
        Dim line = Pupil.Dialogs(Sub() Pupil.Raise(form, "KeyDown", New KeyEventArgs(Keys.Control Or Keys.Enter))).Single()
        ' A line ending "= 11/6 = 1+5/6" yields "1 5/6", the mixed number with a space as a pupil
        ' types it. A line ending "= 3/8" yields "3/8".
        Return line.Split("="c).Last().Replace("+", " ").Trim()
    End Function

    ''' <summary>
    ''' An empty result means the reply was accepted without any message.
    ''' </summary>
    Private Function Solve(form As Form1, reply As String) As List(Of String)
        ' The first text is the reply typed into the input box; the rest are the messages.
        Return Pupil.Dialogs(Sub() Pupil.Click(form.Button3), reply).Skip(1).ToList()
    End Function

    <Fact>
    Public Sub NewShowsAnExerciseCountsAndScoresFromTheSecondOn()
        Using form = Pupil.Open(New Form1)
            ' The counter on New starts at 1 for the exercise already shown.
            Assert.Equal("New (1)", form.Button1.Text)
            Assert.Equal("Solve:", form.Label1.Text)
            Assert.Equal(80, form.PictureBox1.Image.Height)
            Assert.Equal("Score: 0/0", form.Label2.Text)
            Dim drawings = StepToTheEnd(form).Count
            Pupil.Click(form.Button1)
            Assert.Equal("New (2)", form.Button1.Text)
            ' The first drawing is the question itself, so only drawings − 1 steps were revealed.
            ' They count as possible marks but score nothing.
            Assert.Equal($"Score: 0/{drawings - 1}", form.Label2.Text)
            Assert.Equal(80, form.PictureBox1.Image.Height)
            Assert.True(form.Button2.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub StepAddsEachDrawingWithItsLabelThenDisablesItself()
        Using form = Pupil.Open(New Form1)
            Dim labels = StepToTheEnd(form)
            Assert.Equal("Solve:", labels(0))
            Assert.Equal("Equals:", labels.Last())
            Dim known = {"Convert to improper fractions:", "Convert to multiplication:", "Simplified (cancelling):", "Equals:"}
            ' The first label is always "Solve:", so only the labels after it are checked against
            ' the known step headings.
            Assert.All(labels.Skip(1), Sub(l) Assert.Contains(l, known))
            Assert.False(form.Button2.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub CtrlEnterShowsTheAnswerLineAndSolveScoresTheUnrevealedSteps()
        Using form = Pupil.Open(New Form1)
            Dim line = Pupil.Dialogs(Sub() Pupil.Raise(form, "KeyDown", New KeyEventArgs(Keys.Control Or Keys.Enter))).Single()
            ' This matches a line such as "(2 + 3/4) / (1 + 1/2) = 11/6 = 1+5/6", where the
            ' whole-number part of the final answer may be absent.
            Assert.Matches("^\(.+\) [*/] \(.+\) = \d+/\d+ = (\d+\+)?\d+/\d+$", line)
            Assert.Equal({"Incorrect Answer"}, Solve(form, "0"))
            ' Right at the first drawing: every step scores.
            Assert.Empty(Solve(form, Answer(form)))
            ' A right answer moves straight on to a new exercise.
            Assert.Equal("New (2)", form.Button1.Text)
            Dim score = Regex.Match(form.Label2.Text, "^Score: (\d+)/(\d+)$")
            Assert.True(score.Success AndAlso CInt(score.Groups(1).Value) > 0)
            ' Nothing had been revealed, so the marks gained equal the marks possible.
            Assert.Equal(score.Groups(2).Value, score.Groups(1).Value)
            ' All steps revealed: nothing scores, but they count as possible.
            Dim drawings = StepToTheEnd(form).Count
            Assert.Empty(Solve(form, Answer(form)))
            ' The earlier score stands, and only the possible total grows, by the drawings − 1
            ' steps that were revealed.
            Assert.Equal($"Score: {score.Groups(1).Value}/{CInt(score.Groups(2).Value) + drawings - 1}", form.Label2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ScrollingTheStepsShowsTheLabelOfTheStepInView()
        Using form = Pupil.Open(New Form1)
            Dim labels = StepToTheEnd(form)
            ' The view is 85 pixels high, so it can scroll to 160 only past three 80-pixel drawings.
            While labels.Count < 4
                Pupil.Click(form.Button1)
                labels = StepToTheEnd(form)
            End While
            For i = 0 To 2
                ' The offset is set and the Scroll event is raised by hand with the same value, so
                ' the handler sees the view at 0, 80 and 160.
                form.Panel1.AutoScrollPosition = New Point(0, i * 80)
                Pupil.Raise(form.Panel1, "Scroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, i * 80))
                Assert.Equal(labels(i), form.Label1.Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub CalculatorWorksInsideTheForm()
        Using form = Pupil.Open(New Form1)
            Dim calc = form.Calculator1
            ' Operations chain left to right: "*" first shows 1+2 = 3, "=" gives 3*4 = 12, and a
            ' repeated "=" applies *4 again to give 48.
            For Each key In "1+2*4=="
                Pupil.Click(calc.Controls.OfType(Of Button)().Single(Function(b) b.Text = key.ToString()))
            Next
            Assert.Equal("48", calc.displayLabel.Text)
            ' Backspace drops the last digit, so 48 becomes 4.
            Pupil.Click(calc.backspaceButton)
            Assert.Equal("4", calc.displayLabel.Text)
            Pupil.Click(calc.clearButton)
            Assert.Equal("0", calc.displayLabel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SolutionStepsImproperReciprocalCancellingProductAndMixedNumber()
        ' 2 3/4 ÷ 1 1/2 becomes 11/4 ÷ 3/2, then 11/4 × 2/3. Cancelling the 4 and 2 by 2 is shown
        ' as "2[4]" and "1[2]", giving 11/6 and then the mixed number 1 + 5/6.
        Dim s As New solution With {.wholeNumber1 = 2, .numerator1 = 3, .denominator1 = 4, .wholeNumber2 = 1, .numerator2 = 1, .denominator2 = 2, .equationType = solution.type.division}
        s.calculate()
        Assert.Equal({"Solve:", "(2 + 3/4) / (1 + 1/2)", "Convert to improper fractions:", "(11/4) / (3/2)",
                      "Convert to multiplication:", "(11/4) * (2/3)", "Simplified (cancelling):", "(11/2[4]) * (1[2]/3)",
                      "Equals:", "11/6", "Equals:", "1 + (5/6)"}, s.steps)
        ' No whole numbers: no improper step; a result that is already final is not repeated.
        s = New solution With {.numerator1 = 3, .denominator1 = 4, .numerator2 = 2, .denominator2 = 9, .equationType = solution.type.multiplication}
        ' 3 and 9 cancel by 3 and 2 and 4 cancel by 2, so 1/2 × 1/3 gives 1/6. No improper or
        ' mixed step appears.
        s.calculate()
        Assert.Equal({"Solve:", "(3/4) * (2/9)", "Simplified (cancelling):", "(1[3]/2[4]) * (1[2]/3[9])", "Equals:", "1/6"}, s.steps)
    End Sub

End Class
