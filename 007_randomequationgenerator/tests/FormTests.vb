Imports random_equation_generator

Public Class FormTests

    ''' <summary>Rows (solution rows plus the answer row) of each equation the viewer starts.</summary>
    Private rows As New List(Of Integer)

    Private Function Open() As Form1
        Dim form As New Form1
        AddHandler form.EquationViewer1.equationChanged, Sub(sender, eq) If eq.currentStep = 1 Then rows.Add(eq.steps)
        Return Pupil.Open(form)
    End Function

    Private Function Solve(form As Form1, reply As String) As List(Of String)
        ' The first text is the reply typed into the input box; the rest are the messages.
        Return Pupil.Dialogs(Sub() Pupil.Click(form.Button3), reply).Skip(1).ToList()
    End Function

    Private Function StepToTheEnd(form As Form1) As Integer
        Dim clicks = 0
        While form.Button2.Enabled
            Pupil.Click(form.Button2)
            clicks += 1
        End While
        Return clicks
    End Function

    <Fact>
    Public Sub NewCountsAndStepRevealsTheRowsThenTheAnswer()
        Using form = Open()
            Assert.Equal("New (1)", form.Button1.Text)
            Pupil.Click(form.Button1)
            Assert.Equal("New (2)", form.Button1.Text)
            Dim n = rows.Last()
            Assert.Equal(50, form.EquationViewer1.Image.Height)
            Pupil.Click(form.Button2)
            Assert.Equal(100, form.EquationViewer1.Image.Height)
            Assert.Equal(n - 2, StepToTheEnd(form))
            Dim img = CType(form.EquationViewer1.Image, Bitmap)
            Assert.Equal(n * 50, img.Height)
            ' The answer row "x = ..." is drawn in the last band.
            Assert.True(Enumerable.Range(0, 100).Any(Function(px) img.GetPixel(10 + px, (n - 1) * 50 + 22).GetBrightness() < 0.5))
            Pupil.Click(form.Button1)
            Assert.True(form.Button2.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SolveSaysIncorrectOrCorrectAndScoresTheHiddenSteps()
        Using form = Open()
            Dim x = form.EquationViewer1.x
            Assert.Equal({"Incorrect answer"}, Solve(form, (x + 1).ToString()))
            Assert.Equal({"Incorrect answer"}, Solve(form, "abc"))
            Assert.Equal("Score: 0 / 0", form.Label1.Text)
            ' Right with only the first row shown: every row scores.
            Assert.Equal({"Correct answer"}, Solve(form, x.ToString()))
            Assert.Equal("New (2)", form.Button1.Text)
            Dim score = rows(0)
            Assert.Equal($"Score: {score} / {rows(0)}", form.Label1.Text)
            ' One step shown: one row fewer.
            Pupil.Click(form.Button2)
            Solve(form, form.EquationViewer1.x.ToString())
            score += rows(1) - 1
            Assert.Equal($"Score: {score} / {rows(0) + rows(1)}", form.Label1.Text)
            ' Answer row shown: the score starts again.
            StepToTheEnd(form)
            Solve(form, form.EquationViewer1.x.ToString())
            Assert.Equal($"Score: 0 / {rows(0) + rows(1) + rows(2)}", form.Label1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NewShowsANegativeMergedCoefficientWithItsSign()
        Using form = Open()
            ' a = 10 and x = 2 split as 13 - 3 = 10: ((2x + 22) / 2) - ((10x + 4) / 8) = ((2x + 16) / 2).
            GetType(equationViewer).GetField("randomNumber", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(form.EquationViewer1, New Scripted(10, 2, 1, 3, 1, 0, 2, 22, 0, 0, 10, 4, 0, 0, 2, 16, 0))
            Pupil.Click(form.Button1)
            Dim s = CType(GetType(equationViewer).GetField("s", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form.EquationViewer1), solution)
            Assert.Equal({"2x + 22 / 2 - 10x + 4 / 8 = 2x + 16 / 2", "4(2x + 22 / 2) - 10x + 4 / 8 = 4(2x + 16 / 2)",
                          "8x + 88 - 10x + 4 = 8x + 64", "-2x + 84 = 8x + 64", "84 = 10x + 64", "20 = 10x"}, s.steps.Select(Function(l) l.ToString()))
        End Using
    End Sub

    Private Function Press(calc As calculator, keys As String) As String
        For Each key In keys
            Dim button = If(key = "<"c, calc.backspaceButton, calc.Controls.OfType(Of Button)().Single(Function(b) b.Text = key.ToString()))
            Pupil.Click(button)
        Next
        Return calc.displayLabel.Text
    End Function

    <Fact>
    Public Sub CalculatorDigitsOperationsChainsRepeatsDecimalsBackspaceAndClear()
        Using form = Open()
            Dim calc = form.Calculator1
            Assert.Equal("0", calc.displayLabel.Text)
            Assert.Equal("12.5", Press(calc, "12.5."))
            Assert.Equal("0", Press(calc, "C"))
            Assert.Equal("5", Press(calc, "2+3*"))
            Assert.Equal("20", Press(calc, "4="))
            Assert.Equal("80", Press(calc, "="))
            Assert.Equal("5", Press(calc, "C9-4/"))
            Assert.Equal("2.5", Press(calc, "2="))
            Assert.Equal("12", Press(calc, "C123<"))
            Assert.Equal("0", Press(calc, "<<"))
            Assert.Equal("1.2", Press(calc, "1.5<<.2"))
            ' Backspace over the point of "0.", and over the last digit of a negative number.
            Assert.Equal("0.5", Press(calc, "C0.<.5"))
            Assert.Equal("0", Press(calc, "C3-5=<"))
            ' Clear drops the pending operation; a point after an operator starts a new number.
            Assert.Equal("7", Press(calc, "C5*C3+4="))
            Assert.Equal("2.5", Press(calc, "C2+.5="))
            ' Dividing by zero is refused with a message and clears.
            Assert.Equal({"Cannot divide by zero"}, Pupil.Dialogs(Sub() Press(calc, "C5/0=")))
            Assert.Equal("0", calc.displayLabel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SolutionClearsFractionsMergesTermsAndCollectsX()
        Dim s As New solution
        Assert.Equal(4.0, s.parseEquationString("2x + 1 / 3 + 3x - 2 / 5 = 4x + 4 / 4"))
        Assert.Equal({"2x + 1 / 3 + 3x - 2 / 5 = 4x + 4 / 4",
                      "20(2x + 1 / 3) + 12(3x - 2 / 5) = 15(4x + 4 / 4)",
                      "40x + 20 + 36x - 24 = 60x + 60",
                      "76x + -4 = 60x + 60",
                      "16x + -4 = 60",
                      "16x = 64"}, s.steps.Select(Function(l) l.ToString()))
        Assert.Equal(-11.0, s.parseEquationString("2x + 1 / 3 = 3x - 2 / 5"))
        Assert.Equal({"2x + 1 / 3 = 3x - 2 / 5", "5(2x + 1 / 3) = 3(3x - 2 / 5)", "10x + 5 = 9x - 6", "x + 5 = -6", "x = -11"},
                     s.steps.Select(Function(l) l.ToString()))
        Assert.Equal(2.0, s.parseEquationString("2x + 6 / 4 = 3x - 1 / 2"))
        Assert.Equal({"2x + 6 / 4 = 3x - 1 / 2", "2x + 6 / 4 = 2(3x - 1 / 2)", "2x + 6 = 6x - 2", "6 = 4x - 2", "8 = 4x"},
                     s.steps.Select(Function(l) l.ToString()))
        ' A coefficient of 1, written as a bare x, is read back as 1.
        Assert.Equal(3.0, s.parseEquationString("1x + 4 / 3 = 2x + 1 / 3"))
        ' One term left of "=" and two right of it: the two right-hand terms are merged.
        Assert.Equal(2.0, s.parseEquationString("5x + 2 / 4 = 4x + 2 / 2 - 3x + 6 / 6"))
        Assert.Equal("15x + 6 = 18x + 0", s.steps(3).ToString())
    End Sub

End Class
