Imports System.Reflection
Imports WindowsApplication1

Public Class FormTests

    ''' <summary>
    ''' Types the guess into a cleared TextBox1, presses Button1 and returns each ListView row as
    ''' "first column | second column".
    ''' </summary>
    Private Function Test(form As Form1, guess As String) As String()
        form.TextBox1.Clear()
        Pupil.Type(form.TextBox1, guess)
        Pupil.Click(form.Button1)
        Return form.ListView1.Items.Cast(Of ListViewItem).Select(Function(row) row.Text & " | " & row.SubItems(1).Text).ToArray()
    End Function

    Private Function IsPrime(n As Integer) As Boolean
        ' Range(2, n - 3) tries the divisors 2 to n - 2: for 11 these are 2 to 9. The value n - 1
        ' cannot divide n when n is above 2.
        Return Enumerable.Range(2, n - 3).All(Function(d) n Mod d <> 0)
    End Function

    <Fact>
    Public Sub TestListsTheStepsToTheRootAndNewPicksANewPrime()
        Using form = Pupil.Open(New Form1)
            Dim target = CInt(form.Label2.Text)
            Assert.InRange(target, 11, 53)
            Assert.True(IsPrime(target))
            Dim rows = Test(form, "4")
            Assert.Equal("Initial Guess | 4", rows(0))
            ' The second row is the first step: for target 11 and guess 4, (11 / 4 + 4) / 2 =
            ' 3.375, computed in Decimal as the form shows it.
            Assert.Equal(String.Format("(({0} / Guess) + Guess) / 2 | {1}", target, (target / 4D + 4D) / 2), rows(1))
            Assert.All(rows.Skip(1), Sub(row) Assert.StartsWith(String.Format("(({0} / Guess) + Guess) / 2 | ", target), row))
            Dim root = Decimal.Parse(rows.Last().Split("|"c)(1))
            ' The last value's square must match the target to within 1E-18, in Decimal.
            Assert.InRange(root * root, target - 0.000000000000000001D, target + 0.000000000000000001D)
            Dim red = form.ListView1.Items.Cast(Of ListViewItem).Select(Function(row) row.SubItems(1).ForeColor = Color.Red)
            ' Only the last row's value is coloured red.
            Assert.Equal(Enumerable.Repeat(False, rows.Length - 1).Concat({True}), red)
            Assert.Equal("New", form.Button1.Text)

            GetType(Form1).GetField("r", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, New Scripted(10, 23, 49))
            For Each prime In {11, 29, 53}
                ' After the first New the button reads Test, so a guess of 5 is made first to turn
                ' it back into New.
                If form.Button1.Text = "Test" Then Test(form, "5")
                Pupil.Click(form.Button1)
                Assert.Equal(prime.ToString(), form.Label2.Text)
                Assert.Empty(form.ListView1.Items)
                Assert.Equal("", form.TextBox1.Text)
                Assert.Equal("Test", form.Button1.Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AGuessOfZeroOrTextAddsNothing()
        Using form = Pupil.Open(New Form1)
            ' Neither a zero guess nor text adds rows, and the button stays on Test.
            Assert.Empty(Test(form, "0"))
            Assert.Empty(Test(form, "abc"))
            Assert.Equal("Test", form.Button1.Text)
        End Using
    End Sub

End Class
