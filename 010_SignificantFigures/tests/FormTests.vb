Imports System.Reflection
Imports Significant_Figures

Public Class FormTests

    ''' <summary>Clicks New with the draws: number, prefix index, figures and, for a whole number, the place of the point.</summary>
    Private Function NewQuestion(form As Form1, ParamArray draws As Integer()) As String
        ' Sets Form1's private field r to a Scripted holding the draws, through reflection, so
        ' that clicking New builds a known question.
        GetType(Form1).GetField("r", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, New Scripted(draws))
        Pupil.Click(form.Button1)
        ' The label spans lines, and they are joined with spaces so one string can be compared.
        Return form.Label1.Text.Replace(Environment.NewLine, " ")
    End Function

    Private Function Check(form As Form1, answer As String) As String
        ' Selecting everything first makes the typed answer replace the previous one.
        form.TextBox1.SelectAll()
        Pupil.Type(form.TextBox1, answer)
        ' Exactly one dialog must appear when Check is pressed, and its text is returned.
        Return Pupil.Dialogs(Sub() Pupil.Click(form.Button2)).Single()
    End Function

    <Fact>
    Public Sub NewShowsANumberAndCheckOrEnterMarksTheAnswer()
        Using form = Pupil.Open(New Form1)
            ' A question is already shown on load, and only its shape can be checked because its
            ' draws are not scripted.
            Assert.Matches("^Write: [0-9.]+ to [2-5] Significant Figures$", form.Label1.Text.Replace(Environment.NewLine, " "))
            ' Draws 1106755660 with the point placed after 7 digits give 1106755.660, which is
            ' 1107000 to 4 significant figures.
            Assert.Equal("Write: 1106755.660 to 4 Significant Figures", NewQuestion(form, 1106755660, 0, 4, 7))
            ' "1107000.0" is equal in value but written differently, and it is marked incorrect
            ' with the expected answer in the message.
            Assert.Equal("Incorrect: 1107000", Check(form, "1107000.0"))
            form.TextBox1.SelectAll()
            Pupil.Type(form.TextBox1, "1107000")
            ' ProcessDialogKey is protected, so it is invoked by reflection with Keys.Enter to act
            ' as pressing Enter in the box.
            Dim enter = GetType(TextBox).GetMethod("ProcessDialogKey", BindingFlags.NonPublic Or BindingFlags.Instance)
            Assert.Equal({"Correct"}, Pupil.Dialogs(Sub() enter.Invoke(form.TextBox1, {Keys.Enter})))
        End Using
    End Sub

    <Theory>
    <InlineData(885513306, 4, 5, -1, "0.000885513306", "0.00088551")>
    <InlineData(1234567891, 0, 3, 5, "12345.67891", "12300")>
    <InlineData(12345, 1, 3, 2, "12.345", "12.3")>
    <InlineData(12995, 0, 4, 4, "1299.5", "1300")>
    <InlineData(123456789, 2, 4, -1, "0.0123456789", "0.01235")>
    <InlineData(997259239, 0, 2, 5, "99725.9239", "100000")>
    <InlineData(999997, 0, 5, 5, "99999.7", "100000")>
    <InlineData(997733400, 2, 2, -1, "0.0997733400", "0.10")>
    <InlineData(99975, 0, 3, 2, "99.975", "100")>
    Public Sub AnswersRoundToTheFiguresAsked(number As Integer, prefix As Integer, figures As Integer, point As Integer, question As String, answer As String)
        Using form = Pupil.Open(New Form1)
            Assert.Equal(String.Format("Write: {0} to {1} Significant Figures", question, figures), NewQuestion(form, number, prefix, figures, point))
            ' The rows cover rounding that carries through nines (1299.5 to 1300, 99725.9239 to
            ' 100000) and a trailing zero that counts as a figure (0.0997733400 to 0.10).
            Assert.Equal("Correct", Check(form, answer))
        End Using
    End Sub

End Class
