''' <summary>
''' Builds one random fraction expression, or a sum or difference of two, that evaluates to result
''' when x is substituted. result must be nonzero, because every quotient below divides by it.
''' </summary>
Public Class equation

    'create an equation with x being the constant the equation is solved for,
    'equationResult being what the "sum" of the equation should calculate to,
    'and onePart determining whether the equation is kept on one side or the side
    'of the equation is randomised, i.e. left or right of = sign
    Public Sub New(ByVal _random As Random, ByVal constant As Integer, ByVal equationResult As Integer, Optional ByVal onePart As Boolean = False)
        x = constant
        result = equationResult
        override = onePart
        r = _random
    End Sub

    'private variables to store this information local to this instance of the class
    Private Property x As Integer
    Private Property result As Integer
    Private Property override As Boolean
    Private Property r As Random

    ''' <summary>
    ''' Each call rolls new random numbers, so two calls on the same instance give different
    ''' strings.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return mutateEquation() 'mutateEquation is called with no parameter and
        'determining of which side of the equation it is generated on is automatic
    End Function

    ''' <summary>
    ''' Fractions always have the form "((mx + r) / d)" or "((mx - r) / d)". newEquation strips the
    ''' brackets and drawPart splits on " / ", so keep this spacing.
    ''' </summary>
    Private Function mutateEquation() As Object
        'method to generate a random equation (string) that calculates to equationResult
        Dim sideofEquation As Boolean = CBool(r.Next(0, 2)) 'randomly decide whether equation will be on
        'left or right of = sign
        Dim started As Integer = Environment.TickCount 'get the time before processing
        'equation generation so can check if processing time is too long - indicative
        'of a crash or can't work out the answer within a feasible process time in
        'which case a result is forcibly chosen by the computer (very rarely needed)
        If Not sideofEquation OrElse override = True Then
            'if override is true or equation is randomly to be positioned left of = sign
            'then equation calculated above = to something
            Dim rNum As Decimal
            Dim multiplier As Decimal 'I know the multiplier is a whole number but we want
            'to represent it as a decimal here to force everything to calculate
            'to a decimal for more precision, i.e. numbers which aren't whole when divided
            Dim operatorIndex As Integer
            Dim operators As String() = New String() {"+", "-"}
            multiplier = CDec(r.Next(2, 11)) 'change multiplier to a decimal
            rNum = CDec(r.Next(2, 100)) 'change rNum (which represents the final value
            'of the equation to be equal to "equationResult") to a decimal
            operatorIndex = r.Next(0, 2) 'randomly generated whether equation is addition or
            'subtraction
            If operators(operatorIndex) = "+" Then
                ' Mod binds looser than /, so this tests the quotient. For example, with x = 3,
                ' multiplier 4 and result 5, rNum starting at 2 stops at 3, giving "((4x + 3) /
                ' 3)".
                While Math.Abs((multiplier * x + rNum) / result) < 2 OrElse (multiplier * x + rNum) / result Mod 1 <> 0
                    'check that (multiplier * x + rNum) is a whole multiple of equationResult
                    'and that the divisor is at least 2, so the question isn't trivial
                    rNum += 1 'increment rNum until the above is true.
                    ' The retry is recursive. Each retry rolls fresh numbers and, unless override
                    ' is set, may pick the other side of the = sign.
                    If Environment.TickCount - started > 5 Then
                        'cut loose after 5 milliseconds because something's not right or the
                        'processing time is not feasible.
                        Return New equation(r, x, result, override).ToString() 'essentially
                        'start the question again, it should work at the next iteration
                        'also we pass the _random generator to the next instance of this class
                        'otherwise we'll get quite a lot of repeat questions - the random
                        'number generator is seeded based on the time it's instantiated - fast
                        'iterations mean that if we instantiated a new random here it could
                        'just constantly generate the same number over and over
                    End If
                End While
                'once the loop is passed, format the equation in a string and give back
                'to the call to the method.
                'Return the equation - as a string
                Return "((" & multiplier.ToString & "x + " & rNum.ToString & ") / " & _
                    ((multiplier * x + rNum) / result).ToString & ")"
            Else
                'similar to above but subtraction, here the multiplier is incremented
                While Math.Abs((multiplier * x - rNum) / result) < 2 OrElse (multiplier * x - rNum) / result Mod 1 <> 0
                    ' rNum stays fixed here, so the quotient can be negative. For example, x = 2,
                    ' rNum = 50 and result = 4 stop at multiplier 3, giving "((3x - 50) / -11)".
                    multiplier += 1
                    If Environment.TickCount - started > 5 Then
                        Return New equation(r, x, result, override).ToString()
                    End If
                End While
                Return "((" & multiplier.ToString & "x - " & rNum.ToString & ") / " & _
                    ((multiplier * x - rNum) / result).ToString & ")"
            End If
        End If
        'if equationResult is 5 or less it can't be broken down into pieces so return whole equation
        If result <= 5 Then
            'this way is much faster than below method and also doesn't risk alot of long
            'processing time.
            Return New equation(r, x, result, True).ToString & " = " & result.ToString
        End If
        ' Only reached when the random side chose the right and override is False. result is then
        ' split into two fractions joined by + or -.
        Dim toSubtract As Decimal
        ' result * 0.75 is a Double narrowed to Integer with banker's rounding. For result 6 the
        ' bound is 4 (from 4.5), so toSubtract is always 3; for 20 it is 3 to 14. As result is
        ' above 5, result - toSubtract stays above a quarter of result.
        toSubtract = CDec(r.Next(3, result * 0.75)) 'generate decimal number representing
        'the integer the main equation is derived from by subtracting or adding this
        'number to/from `equationResult`
        Dim ops As String() = New String() {"+", "-"}
        Dim decision = r.Next(0, 2)
        If ops(decision) = "+" Then
            ' (result - toSubtract) + toSubtract equals result. Both halves pass True, so each is
            ' a single fraction.
            Return New equation(r, x, result - toSubtract, True).ToString & " + " & _
                New equation(r, x, toSubtract, True).ToString
        Else
            ' (result + toSubtract) - toSubtract equals result, again as two single fractions.
            Return New equation(r, x, result + toSubtract, True).ToString & " - " & _
                New equation(r, x, toSubtract, True).ToString
        End If
    End Function
End Class
