''' <summary>
''' Picks a random prime target and shows it in Label2, then lets the user enter a starting guess
''' and lists each step of the averaging method x = (target / x + x) / 2 for its square root. The
''' steps continue until the value stops changing. Button1 switches between "Test", which runs the
''' steps, and "New", which clears the list and draws a new target. The target and the Random
''' instance are shared between the load handler and the button handler.
''' </summary>
Public Class Form1
    Dim r As New Random
    Dim target As Integer

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' r.Next(10, 50) gives 10 to 49, and getNextPrime returns the first prime strictly above
        ' that, so the target is 11 to 53.
        target = getNextPrime(r.Next(10, 50))
        Label2.Text = target.ToString
        ListView1.HideSelection = False

        Dim args As String() = Environment.GetCommandLineArgs().Skip(1).ToArray()
        ' Closes the application unless the arguments, joined with spaces, equal exactly this
        ' text.
        If args.Length = 0 OrElse String.Join(" ", args) <> "Maths Revision V1.0" Then
            End
        End If
    End Sub

    Private Sub Form1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Draws a light grid with lines every 25 pixels across the whole form.
        For i = 0 To Width Step 25
            e.Graphics.DrawLine(Pens.LightGray, i, 0, i, Height)
        Next

        For i = 0 To Height Step 25
            e.Graphics.DrawLine(Pens.LightGray, 0, i, Width, i)
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Button behaviour
        If Button1.Text = "Test" Then
            ' Test if input is numeric
            Dim guess As Decimal
            If Decimal.TryParse(TextBox1.Text, guess) AndAlso guess <> 0 Then

                ListView1.Items.Add(New ListViewItem(New String() {"Initial Guess", guess.ToString}))

                If Math.Sqrt(target) = guess Then
                    Dim item As New ListViewItem("Correct Answer!")
                    item.SubItems.Add(guess.ToString)
                    item.UseItemStyleForSubItems = False
                    item.SubItems.Item(1).ForeColor = Color.Red
                    ListView1.Items.Add(item)
                    Exit Sub
                End If

                Dim previous As Decimal
                Do
                    previous = guess
                    ' For target 11 and guess 3, this gives (11/3 + 3) / 2 = 3.333…, and repeating
                    ' it converges until Decimal rounding makes the value repeat.
                    guess = (target / guess + guess) / 2

                    If guess <> previous Then
                        Dim item As New ListViewItem(String.Format("(({0} / Guess) + Guess) / 2", target, guess))
                        item.SubItems.Add(guess.ToString)
                        ListView1.Items.Add(item)
                    Else
                        ' The value has stopped changing, so the last listed value is the final
                        ' result and is shown in red.
                        ListView1.Items.Item(ListView1.Items.Count - 1).UseItemStyleForSubItems = False
                        ListView1.Items.Item(ListView1.Items.Count - 1).SubItems.Item(1).ForeColor = Color.Red
                        Button1.Text = "New"
                        Exit Do
                    End If
                Loop
            End If
        Else
            Button1.Text = "Test"
            ListView1.Items.Clear()
            TextBox1.Clear()
            target = getNextPrime(r.Next(10, 50))
            Label2.Text = target.ToString
        End If
    End Sub

    Private Function isPrime(ByVal x As Integer) As Boolean
        If x < 2 Then Return False
        ' Tests the divisors 2 to x-1; for x = 2 the range is empty, so All returns True.
        Return Enumerable.Range(2, x - 2).All(Function(n) x Mod n <> 0)
    End Function

    Private Function getNextPrime(ByVal x As Integer) As Integer
        Dim n As Integer = x + 1
        While Not isPrime(n)
            n += 1
        End While
        Return n
    End Function
End Class
