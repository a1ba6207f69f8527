' Solves a linear equation written as fraction terms, such as "10x + 2 / 5 = 3x - 1 / 2", and
' records each rewritten form as a line in steps. parseEquationString reads the terms and the
' operators between them, multiplies each term by the lowest common denominator and clears the
' fractions. When there are three terms it merges the two on one side, then gathers x on one side
' and the constants on the other, and finally divides. Steps are built from new part objects,
' mostly by reparsing the previous step's ToString, so earlier steps keep their values. The value
' returned is x, or 0 when any step throws.
Imports System.Text.RegularExpressions
Public Class solution
    ''' <summary>
    ''' Replaced with a new list at the start of each parse, so it holds only the latest equation's
    ''' working.
    ''' </summary>
    Private _steps As New List(Of line)
    Public ReadOnly Property steps As List(Of line)
        Get
            Return Me._steps
        End Get
    End Property
    ''' <summary>
    ''' Returns the least common multiple: Euclid's algorithm leaves the greatest common divisor in
    ''' n2, and the product is divided by it. For 4 and 6 the product is 24, 6 mod 4 = 2, then 4 mod
    ''' 2 = 0, leaving 2, so the result is 12. A zero argument makes Mod divide by zero and throw,
    ''' and the caller's Try turns that into 0.
    ''' </summary>
    Private Function lowestCommonDenominator(ByVal n1 As Integer, ByVal n2 As Integer) As Integer
        Dim multi As Integer = n1 * n2
        Dim tempNum As Integer
        Do
            ' Keeps n1 the larger value so that Mod reduces it.
            If (n1 < n2) Then
                tempNum = n1
                n1 = n2
                n2 = tempNum
            End If
            n1 = n1 Mod n2

        Loop While n1 <> 0
        Return multi \ n2
    End Function
    ''' <summary>
    ''' Declared without a return type, so it returns Object: a Double from the final division, or 0
    ''' from the Catch.
    ''' </summary>
    Public Function parseEquationString(ByVal s As String)
        Try
            Me._steps = New List(Of line)
            Dim pattern =
        New Regex("\d+x\s(\+|\-)\s(\-)*\d+\s\/\s(\-)*\d+")
            Dim termMatches = pattern.Matches(s)

            Dim count As Integer = 0
            Dim nLine As New line
            For Each nMatch As Match In termMatches
                ' Each match is parsed in the general style into the first step, in the order the
                ' terms appear.
                Dim nPart As New part(nMatch.Value, part.partStyle.general)
                nLine.parts.Add(nPart)

            Next
            pattern =
       New Regex("(?<=\d+\s)(\+|\-|\=)?(?=\s)")
            For Each nMatch As Match In pattern.Matches(s)
                nLine.mathOperator.Add(nMatch.Value)
            Next

            Me.steps.Add(nLine)
            pattern =
      New Regex("\/\s\d+")
            Dim denominators As New List(Of String)
            For Each nMatch As Match In pattern.Matches(s)
                denominators.Add(CInt(nMatch.Value.Replace("/ ", "")))
            Next
            Dim lowCD As Integer
            ' At most the first three denominators are used, and fewer than two makes the index
            ' fail so the method returns 0. For 5, 2 and 4: lcm(5, 2) = 10, then lcm(10, 4) = 20.
            Dim moreThanTwo = denominators.Count > 2
            If moreThanTwo = True Then
                Dim firstTwoCD As Integer = lowestCommonDenominator(denominators(0), denominators(1))
                lowCD = lowestCommonDenominator(firstTwoCD, denominators(2))
            Else
                lowCD = lowestCommonDenominator(denominators(0), denominators(1))
            End If
            Dim nLine2 As New line
            For Each nPart As part In nLine.parts
                ' The factor that brings this term's divisor up to the LCD, e.g. 20 / 5 = 4. A
                ' factor of 1 means the term already has the LCD and is copied unchanged.
                Dim multiplier As Integer = lowCD / nPart.divisor
                Dim oPart As part
                If multiplier > 1 Then
                    ' The term is wrapped as text, e.g. "4(10x + 2 / 5)", and reparsed in the
                    ' multiplied style.
                    oPart = New part(multiplier.ToString + "(" + nPart.ToString + ")", part.partStyle.multiplied)
                Else
                    oPart = New part(nPart.ToString, part.partStyle.general)
                End If
                nLine2.parts.Add(oPart)
            Next
            ' Operators stay the same until terms are merged, so they are copied from the first
            ' step.
            nLine2.mathOperator.AddRange(nLine.mathOperator.ToArray)
            Me.steps.Add(nLine2)
            Dim nLine2_5 As New line
            For Each nPart As part In nLine2.parts
                If nPart.currentStyle = part.partStyle.multiplied Then
                    ' Multiplies out: coefficient and constant are both scaled by the outer factor
                    ' and the divisor is dropped, so "4(10x + 2 / 5)" becomes "40x + 8".
                    Dim oPart As New part((nPart.multiplier * nPart.xMultiplier).ToString + "x " + nPart.mathOp + " " + (nPart.multiplier * nPart.modifier).ToString, part.partStyle.noDivisor)
                    nLine2_5.parts.Add(oPart)
                Else
                    ' An unscaled term is reparsed in the noDivisor style. That style reads only
                    ' three tokens, so its " / LCD" is dropped and its coefficient and constant
                    ' stay as they are.
                    nLine2_5.parts.Add(New part(nPart.ToString, part.partStyle.noDivisor))
                End If
            Next
            nLine2_5.mathOperator.AddRange(nLine.mathOperator.ToArray)
            Me.steps.Add(nLine2_5)
            Dim nLine3_pre As line
            ' Three parts are two terms on one side of "=" and one on the other. Copies are edited so
            ' that the step already recorded keeps its own values.
            If nLine2_5.parts.Count = 3 Then
                Dim nLine2_6 As New line
                For Each nPart As part In nLine2_5.parts
                    Dim oPart As New part(nPart.ToString, nPart.currentStyle)
                    nLine2_6.parts.Add(oPart)
                Next
                ' With one term left of "=" and two right of it, the left term is moved last so
                ' that the two right-hand terms are merged below; it is put back in front after.
                Dim oneLeft As Boolean = nLine2_5.mathOperator(0) = "="
                If oneLeft Then
                    nLine2_6.parts.Add(nLine2_6.parts(0))
                    nLine2_6.parts.RemoveAt(0)
                End If
                Dim nPart0 As part
                ' The operator other than "=" is the one between the two terms merged. The
                ' branches fold the second term's sign into the first term's constant.
                If nLine2_5.mathOperator.Contains("+") Then
                    'add
                    nPart0 = nLine2_6.parts(0)
                    ' Coefficients are summed here, and the constants are then combined according
                    ' to the two signs. "40x + 8" plus "6x - 3" gives 46x, and the mixed-sign
                    ' branch gives 8 - 3 = 5.
                    nPart0.xMultiplier = nPart0.xMultiplier + nLine2_6.parts(1).xMultiplier
                    If (nLine2_6.parts(0).mathOp = "+" And nLine2_6.parts(1).mathOp = "+") OrElse (nLine2_6.parts(0).mathOp = "-" And nLine2_6.parts(1).mathOp = "-") Then
                        nPart0 = nLine2_6.parts(0)
                        nPart0.modifier = nPart0.modifier + nLine2_6.parts(1).modifier

                    Else
                        If nLine2_6.parts(0).mathOp = "-" And nLine2_6.parts(1).mathOp = "+" Then
                            nPart0 = nLine2_6.parts(0)
                            ' (ax - p) + (bx + q) keeps "-" with p - q. The result may go
                            ' negative, which ToString prints after the operator.
                            nPart0.modifier = nPart0.modifier - nLine2_6.parts(1).modifier

                        ElseIf nLine2_6.parts(0).mathOp = "+" And nLine2_6.parts(1).mathOp = "-" Then
                            nPart0 = nLine2_6.parts(0)
                            nPart0.modifier = nPart0.modifier - nLine2_6.parts(1).modifier

                        End If

                    End If
                Else
                    'subtract
                    nPart0 = nLine2_6.parts(0)
                    ' Mirrors the addition: coefficients subtract and the constant signs are
                    ' flipped. "40x + 8" minus "6x - 3" gives 34x and 8 - (-3) = 11.
                    nPart0.xMultiplier = nPart0.xMultiplier - nLine2_6.parts(1).xMultiplier
                    If (nLine2_6.parts(0).mathOp = "+" And nLine2_6.parts(1).mathOp = "+") OrElse (nLine2_6.parts(0).mathOp = "-" And nLine2_6.parts(1).mathOp = "-") Then
                        nPart0 = nLine2_6.parts(0)
                        nPart0.modifier = nPart0.modifier - nLine2_6.parts(1).modifier

                    Else
                        If nLine2_6.parts(0).mathOp = "-" And nLine2_6.parts(1).mathOp = "+" Then
                            nPart0 = nLine2_6.parts(0)
                            nPart0.modifier = nPart0.modifier + nLine2_6.parts(1).modifier

                        ElseIf nLine2_6.parts(0).mathOp = "+" And nLine2_6.parts(1).mathOp = "-" Then
                            nPart0 = nLine2_6.parts(0)
                            nPart0.modifier = nPart0.modifier - (-nLine2_6.parts(1).modifier)

                        End If
                    End If

                End If
                ' The merged line starts with no operators, so "=" is its only one.
                nLine2_6.mathOperator.Add("=")
                ' Part 1 is now folded into part 0 and is dropped, leaving two parts.
                nLine2_6.parts.RemoveAt(1)
                ' Reversing the two parts puts the single left-hand term back in front.
                If oneLeft Then nLine2_6.parts.Reverse()
                Me.steps.Add(nLine2_6)
                nLine3_pre = nLine2_6
            Else
                nLine3_pre = nLine2_5
            End If
            Dim nLine3 As New line
            ' The x terms are gathered on the side with the larger coefficient by subtracting the
            ' smaller one, and the other side keeps only its signed constant. "46x + 5 = 10x - 3"
            ' becomes "36x + 5 = -3". Equal coefficients take the Else branch and leave 0x on the
            ' right.
            If nLine3_pre.parts(0).xMultiplier > nLine3_pre.parts(1).xMultiplier Then
                Dim oPart As part

                oPart = New part((nLine3_pre.parts(0).xMultiplier - nLine3_pre.parts(1).xMultiplier).ToString + "x " + nLine3_pre.parts(0).mathOp + " " + nLine3_pre.parts(0).modifier.ToString, part.partStyle.noDivisor)
                nLine3.parts.Add(oPart)

                If nLine3_pre.parts(1).mathOp = "+" Then
                    oPart = New part(nLine3_pre.parts(1).modifier.ToString, part.partStyle.noDivisor Or part.partStyle.noXMultiplier)
                Else
                    ' Negating the text converts it to a number, and the result is turned back
                    ' into a string for the constructor, so 3 becomes "-3".
                    oPart = New part(-(nLine3_pre.parts(1).modifier.ToString), part.partStyle.noDivisor Or part.partStyle.noXMultiplier)
                End If
                nLine3.parts.Add(oPart)
                nLine3.mathOperator.Add("=")
            Else
                Dim oPart As part
                If nLine3_pre.parts(0).mathOp = "+" Then
                    oPart = New part(nLine3_pre.parts(0).modifier.ToString, part.partStyle.noDivisor Or part.partStyle.noXMultiplier)
                Else
                    oPart = New part(-(nLine3_pre.parts(0).modifier.ToString), part.partStyle.noDivisor Or part.partStyle.noXMultiplier)
                End If
                nLine3.parts.Add(oPart)
                nLine3.mathOperator.Add("=")
                oPart = New part((nLine3_pre.parts(1).xMultiplier - nLine3_pre.parts(0).xMultiplier).ToString + "x " + nLine3_pre.parts(1).mathOp + " " + nLine3_pre.parts(1).modifier.ToString, part.partStyle.noDivisor)
                nLine3.parts.Add(oPart)
            End If
            Me.steps.Add(nLine3)

            Dim nLine4 As New line
            ' Moves the remaining constant to the side that has only a constant. "36x + 5 = -3"
            ' takes this branch and gives "36x = -8". The last two branches handle the x term on
            ' the right: a constant-only part never sets mathOp, so it fails the first two tests.
            If nLine3.parts(0).mathOp = "+" Then
                Dim oPart As New part(nLine3.parts(0).xMultiplier & "x", part.partStyle.noDivisor Or part.partStyle.noModifier)
                nLine4.parts.Add(oPart)
                nLine4.mathOperator.Add("=")
                oPart = New part((nLine3.parts(1).modifier - nLine3.parts(0).modifier).ToString, part.partStyle.noDivisor Or part.partStyle.noXMultiplier)
                nLine4.parts.Add(oPart)
            ElseIf nLine3.parts(0).mathOp = "-" Then
                Dim oPart As New part(nLine3.parts(0).xMultiplier & "x", part.partStyle.noDivisor Or part.partStyle.noModifier)
                nLine4.parts.Add(oPart)
                nLine4.mathOperator.Add("=")
                oPart = New part((nLine3.parts(1).modifier + nLine3.parts(0).modifier).ToString, part.partStyle.noDivisor Or part.partStyle.noXMultiplier)
                nLine4.parts.Add(oPart)
            ElseIf nLine3.parts(1).mathOp = "+" Then
                Dim oPart As New part((nLine3.parts(0).modifier - nLine3.parts(1).modifier).ToString, part.partStyle.noDivisor Or part.partStyle.noXMultiplier)
                nLine4.parts.Add(oPart)
                nLine4.mathOperator.Add("=")
                oPart = New part(nLine3.parts(1).xMultiplier & "x", part.partStyle.noDivisor Or part.partStyle.noModifier)
                nLine4.parts.Add(oPart)
            ElseIf nLine3.parts(1).mathOp = "-" Then
                Dim oPart As New part((nLine3.parts(0).modifier + nLine3.parts(1).modifier).ToString, part.partStyle.noDivisor Or part.partStyle.noXMultiplier)
                nLine4.parts.Add(oPart)
                nLine4.mathOperator.Add("=")
                oPart = New part(nLine3.parts(1).xMultiplier & "x", part.partStyle.noDivisor Or part.partStyle.noModifier)
                nLine4.parts.Add(oPart)
            End If
            Me.steps.Add(nLine4)
            ' Walking backwards lets a step be removed without shifting the ones not yet compared.
            ' A step whose text matches the one before it is dropped.
            For count = Me.steps.Count - 1 To 1 Step -1
                If Me.steps(count).ToString = Me.steps(count - 1).ToString Then
                    Me.steps.RemoveAt(count)
                End If
            Next
            ' The final step is "kx = c" or "c = kx", and the text test decides which side holds
            ' x. x is the constant over the coefficient, e.g. -8 / 36 ≈ -0.222. A coefficient of 0
            ' gives an infinity or NaN from floating division, not an exception.
            If Me.steps(Me.steps.Count - 1).ToString.Contains("x = ") Then
                Return Me.steps(Me.steps.Count - 1).parts(1).modifier / Me.steps(Me.steps.Count - 1).parts(0).xMultiplier
            Else
                Return Me.steps(Me.steps.Count - 1).parts(0).modifier / Me.steps(Me.steps.Count - 1).parts(1).xMultiplier
            End If
        Catch ex As Exception
            ' Any failure, from a malformed string to too few denominators, returns 0, the same
            ' value as a root of 0.
            Return 0
        End Try

    End Function

End Class
