''' <summary>
''' Generates random fraction multiplication and division exercises, reveals a worked solution step
''' by step, and scores typed answers. Button1 builds two reduced mixed numbers and evaluates the
''' expression with DataTable.Compute. It stores the final answer text in strAnswer and a solution
''' object in s, then clicks Button2, which shows the current step text and image. Button3 compares
''' the user's entry with the last part of strAnswer, awards points and starts a new problem.
''' Button2, Button3 and the scroll handler all read s, so Button1 must set it before any of them
''' runs; Load ensures this by clicking Button1.
''' </summary>
Public Class Form1
    Dim r As New Random
    ''' <summary>
    ''' Used only for its Compute method, which evaluates the built expression string.
    ''' </summary>
    Dim dt As New DataTable
    Dim s As solution
    Dim strAnswer As String
    ''' <summary>
    ''' counter counts generated problems; possibleScore and actualScore feed the score label.
    ''' </summary>
    Dim counter, possibleScore, actualScore As Integer

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+Enter reveals the full answer line; the keystroke reaches the form from child
        ' controls because Load sets KeyPreview.
        If e.Modifiers = Keys.Control And e.KeyCode = Keys.Enter Then
            MsgBox(strAnswer)
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'prevents this program to be run standaole
        With Environment.GetCommandLineArgs
            ' Everything after the executable path, joined with spaces, must match the phrase
            ' exactly; otherwise End terminates the process before the form shows.
            If .Skip(1).ToArray().Length = 0 OrElse String.Join(" ", .Skip(1).ToArray()) <> "Maths Revision V1.0" Then
                End
            End If
        End With

        Me.KeyPreview = True
        Me.Label2.Text = "Score: 0/0"

        ' Generates the first problem now, so s exists before any step, scroll or answer handler
        ' reads it.
        Me.Button1.PerformClick()

        With Me.Panel1.VerticalScroll
            ' 80 pixels matches the per-step height that the Scroll handler divides by.
            .SmallChange = 80
            .LargeChange = 80
        End With
    End Sub

    Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' Draws a light 25-pixel grid across the form.
        For i As Integer = 0 To Me.Width Step 25
            e.Graphics.DrawLine(Pens.LightGray, i, 0, i, Me.Height)
        Next

        For i As Integer = 0 To Me.Height Step 25
            e.Graphics.DrawLine(Pens.LightGray, 0, i, Me.Width, i)
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim commonFactor As Integer

        If Me.counter > 0 Then 'Don't add a possible score for first run
            ' Points for the previous problem are added only when the next one is requested; for
            ' example, 8 steps give 8 \ 2 - 1 = 3 possible points.
            Me.possibleScore += Me.s.steps.Count \ 2 - 1 'subtract 1 because last line isn't a step
            Me.Label2.Text = String.Format("Score: {0}/{1}", Me.actualScore, Me.possibleScore)
        End If

        Me.counter += 1 'increase counter
        Me.Button1.Text = String.Format("New ({0})", Me.counter)

        ' Next(0, 2) yields 0 or 1, which is cast to the enum.
        Dim type As solution.type = Me.r.Next(0, 2) 'randomly get type
        Dim eq1 As String

        Dim wholeNumber1, wholeNumber2 As Integer
        Dim numerator1, denominator1, numerator2, denominator2 As Integer
        Dim answerDecimal As Decimal
        Dim answerDenominator As Long

        ' Retries until both fractions have nonzero numerators, and the scaled result and its
        ' power-of-ten denominator each exceed 1 and fit in Integer; a result with many decimal
        ' places gives a denominator beyond Integer.MaxValue and is rejected.
        Do
            ' A numerator of 1..49 over a denominator of 2..12 is split into a whole part and a
            ' proper remainder; for example, 30/12 gives 2 and 6/12.
            numerator1 = Me.r.Next(1, 50)
            denominator1 = Me.r.Next(2, 13)
            wholeNumber1 = numerator1 \ denominator1
            numerator1 = numerator1 Mod denominator1

            numerator2 = Me.r.Next(1, 50)
            denominator2 = Me.r.Next(2, 13)
            wholeNumber2 = numerator2 \ denominator2
            numerator2 = numerator2 Mod denominator2

            ' Range(2, Min) covers 2 up to Min+1, and LastOrDefault picks the largest value
            ' dividing both, or 0 when none does. For 6/12 it yields 6, reducing the fraction to
            ' 1/2. A zero numerator gives an empty range and 0.
            commonFactor = Enumerable.Range(2, Math.Min(numerator1, denominator1)).LastOrDefault(Function(x As Integer) numerator1 Mod x = 0 AndAlso denominator1 Mod x = 0)

            If commonFactor > 0 Then
                numerator1 = numerator1 \ commonFactor
                denominator1 = denominator1 \ commonFactor
            End If

            commonFactor = Enumerable.Range(2, Math.Min(numerator2, denominator2)).LastOrDefault(Function(x As Integer) numerator2 Mod x = 0 AndAlso denominator2 Mod x = 0)

            If commonFactor > 0 Then
                numerator2 = numerator2 \ commonFactor
                denominator2 = denominator2 \ commonFactor
            End If

            Dim lststrEquation As String()

            If type = solution.type.division Then
                lststrEquation = New String() {"({0} + {1}/{2}) / ({3} + {4}/{5})", "({1}/{2}) / ({3} + {4}/{5})",
                                               "({0} + {1}/{2}) / ({4}/{5})", "({1}/{2}) / ({4}/{5})"}
            ElseIf type = solution.type.multiplication Then
                lststrEquation = New String() {"({0} + {1}/{2}) * ({3} + {4}/{5})", "({1}/{2}) * ({3} + {4}/{5})",
                                               "({0} + {1}/{2}) * ({4}/{5})", "({1}/{2}) * ({4}/{5})"}
            Else
                lststrEquation = Nothing
            End If

            ' Index 0 is used when both whole parts are present, 1 when only the second is, 3 when
            ' neither is, and 2 when only the first is; the templates leave out absent whole
            ' parts.
            Dim equationIndex As Integer = If(wholeNumber1 > 0 And wholeNumber2 > 0, 0,
                   If(wholeNumber1 = 0 And wholeNumber2 > 0, 1,
                   If(wholeNumber1 = 0 And wholeNumber2 = 0, 3, 2)))

            eq1 = String.Format(lststrEquation(equationIndex), wholeNumber1, numerator1, denominator1,
                                wholeNumber2, numerator2, denominator2)

            ' Compute's result is converted implicitly to Decimal.
            answerDecimal = Me.dt.Compute(eq1, Nothing)
            answerDenominator = 1

            ' Shifts the decimal point until the value is whole, so
            ' answerDecimal/answerDenominator is an exact fraction; for example, 0.375 becomes
            ' 375/1000.
            Do While answerDecimal Mod 1 <> 0
                answerDecimal *= 10
                answerDenominator *= 10
            Loop

        Loop While answerDecimal > Integer.MaxValue Or
            answerDenominator > Integer.MaxValue Or
            answerDecimal <= 1 Or
            answerDenominator <= 1 Or
            numerator1 = 0 Or
            numerator2 = 0

        ' The same largest-common-divisor search reduces the answer: 375/1000 gives 125, so the
        ' result is 3/8.
        commonFactor = Enumerable.Range(2, Math.Min(Convert.ToInt32(answerDecimal), CInt(answerDenominator))).LastOrDefault(Function(x As Integer) answerDecimal Mod x = 0 AndAlso answerDenominator Mod x = 0)

        If commonFactor > 0 Then
            ' Formats the expression, then the reduced improper fraction, then the mixed form with
            ' "+" between the whole part and the remainder, leaving out a zero whole part. For
            ' example, 1.5 becomes 15/10, then 3/2, then 1+1/2.
            Me.strAnswer = String.Format("{0} = {1}/{2} = {3}{4}/{5}", eq1,
                                         Convert.ToInt32(answerDecimal) \ commonFactor,
                                         CInt(answerDenominator) \ commonFactor,
                                         If(Convert.ToInt32(answerDecimal) \ commonFactor \ (CInt(answerDenominator) \ commonFactor) > 0,
                                            String.Concat(Convert.ToInt32(answerDecimal) \ commonFactor \ (CInt(answerDenominator) \ commonFactor), "+"), ""),
                                         Convert.ToInt32(answerDecimal) \ commonFactor Mod (CInt(answerDenominator) \ commonFactor),
                                         CInt(answerDenominator) \ commonFactor)
        Else
            ' No common factor was found, so the unreduced fraction is written in the same layout.
            Me.strAnswer = String.Format("{0} = {1}/{2} = {3}{4}/{5}", eq1,
                                         Convert.ToInt32(answerDecimal),
                                         CInt(answerDenominator),
                                         If(Convert.ToInt32(answerDecimal) \ CInt(answerDenominator) > 0,
                                            String.Concat(Convert.ToInt32(answerDecimal) \ CInt(answerDenominator), "+"), ""),
                                         Convert.ToInt32(answerDecimal) Mod CInt(answerDenominator),
                                         CInt(answerDenominator))
        End If

        Me.s = New solution With {.wholeNumber1 = wholeNumber1,
                                  .numerator1 = numerator1,
                                  .denominator1 = denominator1,
                                  .wholeNumber2 = wholeNumber2,
                                  .numerator2 = numerator2,
                                  .denominator2 = denominator2,
                                  .equationType = type}

        ' s is rebuilt from the final operand values, and calculate runs before Button2 reads its
        ' steps.
        Me.s.calculate()

        Me.Button2.Enabled = True
        ' Shows the first step of the new problem.
        Me.Button2.PerformClick()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        With Me.s
            Me.Label1.Text = .steps(.stepIndex - 1)
            Dim oldImage As Image = Me.PictureBox1.Image
            Me.PictureBox1.Image = .drawStep
            ' The replaced picture is the previous combined step image, shown nowhere else.
            If oldImage IsNot Nothing Then oldImage.Dispose()
        End With

        ' Scrolls so that the lowest 80 pixels of the step image are in view.
        Me.Panel1.AutoScrollPosition = New Point(0, Me.PictureBox1.Height - 80)
        ' Once stepIndex passes the last index of steps, there is nothing more to reveal.
        If Me.s.stepIndex > Me.s.steps.Count - 1 Then
            Me.Button2.Enabled = False
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim strAns As String = InputBox("Enter answer (ex. 1 1/2)")

        ' Takes the text after the last "=", turning "1+1/2" into "1 1/2" to match the prompted
        ' format; the comparison is exact string equality.
        If Me.strAnswer.Split("="c)(Me.strAnswer.Split("="c).GetUpperBound(0)).Replace("+", " ").Trim = strAns Then
            ' Fewer points are awarded the further the steps have been revealed; for example, 8
            ' steps with stepIndex 2 give 4 - 1 = 3.
            Me.actualScore += Me.s.steps.Count \ 2 - Me.s.stepIndex \ 2
            Me.Button1.PerformClick()
        Else
            MsgBox("Incorrect Answer", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub Panel1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Panel1.Scroll
        ' AutoScrollPosition.Y is negative when scrolled, so -Y \ 80 counts 80-pixel steps, and
        ' doubling it gives an even index into steps; scrolling 160 pixels reads steps(4).
        Me.Label1.Text = Me.s.steps((-Me.Panel1.AutoScrollPosition.Y \ 80) * 2)
    End Sub
End Class
