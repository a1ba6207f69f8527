''' <summary>
''' Carries an equation's step total and its current step; step 1 marks a new equation.
''' </summary>
Public Class equationEventArgs
    Public steps As Integer
    Public currentStep As Integer
End Class
