''' <summary>
''' Runs a four-function calculator form whose display label holds the number being typed, while
''' shared fields carry the pending operation between clicks. Digit and point buttons append to the
''' display. An operator button stores the display in Num1 along with the operator, and equals reads
''' the display into Num2, shows the result and carries it into Num1. EraseNext makes the next digit
''' or point replace the shown value instead of extending it, and doOperation records whether a
''' second operand has been typed since the last equals.
''' </summary>
Public Class calculator
    Private Num1, Num2 As Decimal
    Private Memory As Decimal
    Private Operation As String
    Private isDecimal As Boolean
    Private EraseNext As Boolean

    'Button Event Handlers
    '~~~~~~~~~~~~~~~~~~~~~

    Private Sub any_numberButton_Click(sender As Object, e As EventArgs) Handles oneButton.Click, twoButton.Click, threeButton.Click, fourButton.Click, fiveButton.Click, sixButton.Click, sevenButton.Click, eightButton.Click, nineButton.Click, zeroButton.Click
        'Sender is the button that has been clicked
        Dim ClickedButton = TryCast(sender, Button)
        'If the display is showing 0 or a finished value, start a new number
        If (displayLabel.Text = "0") Or EraseNext = True Then
            ' Typing clears a shown result or the lone 0, so 0 then 5 gives 5 rather than 05.
            ' isDecimal resets because the new number has no point yet.
            displayLabel.Text = String.Empty
            EraseNext = False
            isDecimal = False
        End If
        displayLabel.Text &= ClickedButton.Text
    End Sub

    Private Sub clearButton_Click(sender As Object, e As EventArgs) Handles clearButton.Click
        Num1 = Nothing
        Num2 = Nothing
        Operation = Nothing
        displayLabel.Text = "0"
        isDecimal = False
        EraseNext = False
    End Sub

    Private Sub backspaceButton_Click(sender As Object, e As EventArgs) Handles backspaceButton.Click
        Dim CurrentText As String = displayLabel.Text
        ' Deleting the decimal separator lets the point be typed again.
        If CurrentText.Substring(CurrentText.Length - 1) = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator Then
            isDecimal = False
        End If
        ' A bare 0 is left as it is, since there is nothing to delete.
        If CurrentText <> "0" Then displayLabel.Text = CurrentText.Remove(CurrentText.Length - 1)
        CurrentText = displayLabel.Text
        ' A lone minus sign left from a negative number is no number, so it becomes 0 as well.
        If CurrentText.Length = 0 OrElse CurrentText = "-" Then displayLabel.Text = "0"
    End Sub

    Private doOperation As Boolean = True
    Private Sub operationButton_Click(sender As Object, e As EventArgs) Handles plusButton.Click, minusButton.Click, divisionButton.Click, multiplicationButton.Click
        ' Chains operations: with 2 + 3 entered, pressing * first runs equals to show 5, which
        ' then becomes Num1. VB compares a Nothing string as equal to String.Empty, so the first
        ' operator after start or clear skips this. After equals, doOperation is False, so the
        ' result is not computed a second time.
        If Operation <> String.Empty And doOperation = True Then equalsButton.PerformClick()

        Dim ClickedButton = TryCast(sender, Button)
        Operation = ClickedButton.Text
        Num1 = CDec(displayLabel.Text)
        EraseNext = True
        doOperation = True
    End Sub

    Private Sub equalsButton_Click(sender As Object, e As EventArgs) Handles equalsButton.Click
        ' When no new number was typed since equals, Num2 keeps its old value, so 2 + 3 = = shows
        ' 5 and then 8.
        If doOperation = True Then Num2 = CDec(displayLabel.Text)
        Select Case Operation
            Case "+"
                displayLabel.Text = Decimal.Add(Num1, Num2).ToString()
            Case "-"
                displayLabel.Text = Decimal.Subtract(Num1, Num2).ToString()
            Case "/"
                ' Dividing by zero has no result: the pupil is told and the calculator starts again.
                If Num2 = 0 Then
                    MsgBox("Cannot divide by zero")
                    ' Returning here skips storing a result, leaving the reset state from clear.
                    clearButton.PerformClick()
                    Return
                End If
                displayLabel.Text = Decimal.Divide(Num1, Num2).ToString()
            Case "*"
                displayLabel.Text = Decimal.Multiply(Num1, Num2).ToString()
            Case "^"
                ' Math.Pow works on Double, so the operands are converted, and the result text is
                ' turned back into a Decimal below.
                displayLabel.Text = (Math.Pow(Convert.ToDouble(Num1), Convert.ToDouble(Num2))).ToString()
        End Select
        ' The shown result becomes the left operand, so an operator pressed next continues from
        ' it.
        Num1 = CDec(displayLabel.Text)
        EraseNext = True
        doOperation = False
    End Sub


    Private Sub decimalButton_Click(sender As Object, e As EventArgs) Handles decimalButton.Click
        ' After an operator or equals the point starts a new number, as a digit would.
        If EraseNext = True Then
            ' Starting from 0 gives a leading zero, so a point typed after an operator shows 0
            ' followed by the separator.
            displayLabel.Text = "0"
            EraseNext = False
            isDecimal = False
        End If
        If isDecimal = False Then
            isDecimal = True
            ' The display is read with the current culture, so the point typed is that culture's.
            displayLabel.Text &= Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        End If
    End Sub

    'General Event Handlers
    '~~~~~~~~~~~~~~~~~~~~~~

    Private Sub anyButton_MouseUp(sender As Object, e As MouseEventArgs)
        ' Moves focus off the button just clicked onto the display label.
        displayLabel.Focus()
    End Sub

    Private Sub calculator_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Controls holds only the form's direct children, so only buttons placed straight on the
        ' form get this handler.
        For Each ctrl As Control In Controls
            If TypeOf ctrl Is Button Then
                AddHandler ctrl.MouseUp, AddressOf anyButton_MouseUp
            End If
        Next
    End Sub

    Private Sub calculator_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' Draws lines every 25 pixels, shifted by the form's position. With Left at 60, Left Mod
        ' 25 is 10, so the first line is at x 15 and Left plus x is 75, a multiple of 25.
        For vert As Integer = 25 - Left Mod 25 To Width Step 25
            e.Graphics.DrawLine(Pens.LightGray, vert, 0, vert, Height)
        Next

        ' Rows start at 25 minus Top, often above the visible area. With Top at 110, rows fall at
        ' -85, -60 and so on, each a multiple of 25 once Top is added.
        For hor As Integer = 25 - Top To Height Step 25
            e.Graphics.DrawLine(Pens.LightGray, 0, hor, Width, hor)
        Next
    End Sub
End Class
