Imports Scientific_Notation_Converter

Public Class FormTests

    ''' <summary>
    ''' Clears TextBox1, types the input, presses the given button and returns what TextBox2 shows,
    ''' so every call starts from an empty input.
    ''' </summary>
    Private Function Press(form As Form1, button As Button, input As String) As String
        form.TextBox1.Clear()
        Pupil.Type(form.TextBox1, input)
        Pupil.Click(button)
        Return form.TextBox2.Text
    End Function

    <Fact>
    Public Sub NumberToSNShowsTheNumberInScientificNotation()
        Using form = Pupil.Open(New Form1)
            Assert.Equal("1.234 * 10^3", Press(form, form.Button2, "1234"))
            ' The mantissa is kept between 1 and 10: 0.025 is 2.5 with the point moved two places,
            ' giving exponent -2.
            Assert.Equal("2.5 * 10^-2", Press(form, form.Button2, "0.025"))
            Assert.Equal("1 * 10^-1", Press(form, form.Button2, "0.1"))
            Assert.Equal("5 * 10^-1", Press(form, form.Button2, "0.5"))
            Assert.Equal("-1.234 * 10^3", Press(form, form.Button2, "-1234"))
            ' Zero has no leading digit to normalise, and it is shown with exponent 0.
            Assert.Equal("0 * 10^0", Press(form, form.Button2, "0"))
            Assert.Equal("Invalid input.", Press(form, form.Button2, "abc"))
        End Using
    End Sub

    <Fact>
    Public Sub SNToNumberWorksOutTheExpression()
        Using form = Pupil.Open(New Form1)
            Assert.Equal("3000", Press(form, form.Button1, "1.5E3*2"))
            Assert.Equal("1024", Press(form, form.Button1, "2^10"))
            Assert.Equal("9", Press(form, form.Button1, "(1+2)*3"))
            ' 6.02e23 / 2 = 3.01e23, which is shown in E notation.
            Assert.Equal("3.01E+23", Press(form, form.Button1, "6.02e23/2"))
        End Using
    End Sub

    <Fact>
    Public Sub SNToNumberSaysInvalidInputForTextAndWhatCannotBeWorkedOut()
        Using form = Pupil.Open(New Form1)
            ' Covers plain text, an unfinished sum, division by zero, a literal beyond Double's
            ' range, a product that overflows it, and a negative base raised to a fractional
            ' power, which has no real result.
            For Each typed In {"abc", "1+", "1/0", "1E400", "1E308*10", "(-8)^0.5"}
                Assert.Equal("Invalid input.", Press(form, form.Button1, typed))
            Next
        End Using
    End Sub

End Class
