Public Class Form1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'count how many equations have been generated and generate a new one
        Static i As Integer = 1
        Button1.Text = "New (" & i.ToString & ")"
        i += 1
        EquationViewer1.newEquation()
        ' Re-enabled because the previous equation may have left it disabled at its last step.
        Button2.Enabled = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' solutionStep is passed ByRef so the viewer advances it. The result is False once the
        ' answer row is drawn.
        Button2.Enabled = EquationViewer1.drawSteps(EquationViewer1.solutionStep) 'pass
        'the step number to show **by reference**
        'Disable Button2 if there are no more steps to show
        Panel1.AutoScrollPosition = New Point(0, EquationViewer1.Height - 50)
        'always keep the scroll bar at the bottom so when a new image is shown
        'it's automatically scrolled down.
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Linq to get the args that were passed in by the shortcut so this app isn't
        'opened outside of it's context
        Dim args As String() = Environment.GetCommandLineArgs.Skip(1).ToArray
        ' End exits the process immediately unless the joined arguments match this exact text.
        If args.Length = 0 OrElse String.Join(" ", args) <> "Maths Revision V1.0" Then
            End
        End If
        ' Generates the first equation, which also raises equationChanged and sets the score
        ' label.
        Button1.PerformClick()
        Panel1.VerticalScroll.SmallChange = 50
        Panel1.VerticalScroll.LargeChange = 50
        'initialise the scroll bar to be translated by 50 only which is the height
        'of a step in the equationViewer.
    End Sub

    'variables to store the level of progress the user has going through the program
    'and using it - so a kind of score
    Private points As Integer = 0
    Private possible As Integer
    Private steps As Integer
    Private currentStep As Integer
    'updates the `steps` variable when a new equation is generated and its corresponding
    'state is initialised
    Private Sub EquationViewer1_equationChanged(ByVal sender As Object, ByVal eq As equationEventArgs) Handles EquationViewer1.equationChanged
        currentStep = eq.currentStep
        If eq.currentStep = 1 Then
            'if a new equation is generated, show the score so far and add its
            'steps to the possible total.
            steps = eq.steps
            ' The label is set before possible grows, so it shows the total up to the previous
            ' equation.
            Label1.Text = "Score: " & points.ToString & " / " & possible.ToString
            possible += eq.steps
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'let user solve variable
        Dim x As Integer = 0
        ' A failed parse leaves 0, which never matches because x is 2 to 25.
        Integer.TryParse(InputBox("x = ?", "Solve x"), x)
        'if correct, alert user by modal message box and automatically regenerate a new
        'equation if correct
        If x = EquationViewer1.x Then
            MsgBox("Correct answer")
            ' steps - (currentStep - 1) is the hidden rows plus one. With 4 steps and only the
            ' first row shown this gives 4 points; once the answer row is shown it is 1 and the
            ' score resets.
            If steps - (currentStep - 1) > 1 Then 'if more than one step of the
                'solution was still hidden, the remaining steps are added to the score
                points += steps - (currentStep - 1)
            Else
                points = 0 'otherwise the points are reset to 0
            End If
            Button1.PerformClick() 'automatically generate a new equation when
            'the user correctly solves the equation
            TextBox1.Text = ""
        Else
            MsgBox("Incorrect answer")
        End If
    End Sub

    Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        'draw a light grey grid over the form background
        For i As Integer = 0 To Me.Width Step 25
            e.Graphics.DrawLine(Pens.LightGray, i, 0, i, Me.Height)
        Next
        For i As Integer = 0 To Me.Height Step 25
            e.Graphics.DrawLine(Pens.LightGray, 0, i, Me.Width, i)
        Next
    End Sub
End Class
