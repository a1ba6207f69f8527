' Builds a worked, step-by-step solution for multiplying or dividing two mixed fractions and
' renders each step as an image. A caller sets the six whole, numerator and denominator fields and
' equationType, then calls calculate to fill steps with alternating label and expression strings.
' Each later call to drawStep renders the next expression into its own 300x80 tile and returns all
' tiles drawn so far, stacked into one bitmap. The expression strings are the only link between
' the two halves: drawStep recognises them with three regular expressions, so the text formats in
' calculate and those patterns must change together. drawFraction and strikeOut are shared helpers
' that draw a stacked fraction and cross out a cancelled number.
Imports System.Text.RegularExpressions

Public Class solution

    ''' <summary>
    ''' If equationType is never set it holds 0, which is division.
    ''' </summary>
    Public Enum [type]
        division
        multiplication
    End Enum
    ''' <summary>
    ''' Labels sit at even indices and expressions at odd indices, starting with "Solve:" at 0;
    ''' drawStep depends on this because it reads only odd indices.
    ''' </summary>
    Public steps As List(Of String)
    ''' <summary>
    ''' Index 0 holds the composite that drawStep returns; from index 1 on there is one
    ''' 80-pixel-high tile per drawn step, in order.
    ''' </summary>
    Public stepImages As List(Of Bitmap)
    ''' <summary>
    ''' Index of the next expression to draw: it starts at 1, the first expression, and grows by 2
    ''' to skip labels.
    ''' </summary>
    Public stepIndex As Integer = 1
    Public equationType As [type]
    ''' <summary>
    ''' Whole numbers and operators use the large font; numerators and denominators use the small
    ''' font.
    ''' </summary>
    Dim largeFont As Font = New Font("Arial", 14)
    Dim smallFont As Font = New Font("Arial", 8)

    ''' <summary>
    ''' Operands as whole + numerator/denominator, set by the caller before calculate. Negative
    ''' values can make Enumerable.Range in calculate throw ArgumentOutOfRangeException, and the
    ''' drawing patterns match digits only.
    ''' </summary>
    Public numerator1 As Integer
    Public denominator1 As Integer
    Public wholeNumber1 As Integer
    Public numerator2 As Integer
    Public denominator2 As Integer
    Public wholeNumber2 As Integer

    ''' <summary>
    ''' Intermediate fractions for each stage: fs after the improper-fraction conversion, ss after
    ''' division becomes multiplication, ts after cross-cancelling. a1 is the product and a2 the
    ''' mixed-number result; these values are read only inside calculate.
    ''' </summary>
    Dim fsNumerator1 As Integer
    Dim fsDenominator1 As Integer
    Dim fsNumerator2 As Integer
    Dim fsDenominator2 As Integer
    Dim ssNumerator1 As Integer
    Dim ssDenominator1 As Integer
    Dim ssNumerator2 As Integer
    Dim ssDenominator2 As Integer
    Dim tsNumerator1 As Integer
    Dim tsDenominator1 As Integer
    Dim tsNumerator2 As Integer
    Dim tsDenominator2 As Integer
    Dim a1Numerator1 As Integer
    Dim a1Denominator1 As Integer
    Dim a2Numerator1 As Integer
    Dim a2Denominator1 As Integer
    Dim a2WholeNumber As Integer

    ''' <summary>
    ''' Reserves index 0 for the composite image, so per-step tiles begin at index 1.
    ''' </summary>
    Sub New()
        steps = New List(Of String)
        stepImages = New List(Of Bitmap)
        stepImages.Add(New Bitmap(300, 80))
    End Sub

    ''' <summary>
    ''' Appends the worked solution in a fixed order: the problem, the improper fractions, the
    ''' reciprocal for division, cross-cancelling, the product, its reduction and the mixed-number
    ''' form. Nothing here clears steps, so a second call appends a second solution after the first.
    ''' </summary>
    Public Sub calculate()
        Dim equationTemplates As String()
        ' Placeholders 0 to 5 stand for whole, numerator and denominator of the first operand,
        ' then of the second; templateI picks one of the four.
        If equationType = [type].division Then
            equationTemplates = {"({0} + {1}/{2}) / ({3} + {4}/{5})", "({1}/{2}) / ({3} + {4}/{5})", "({0} + {1}/{2}) / ({4}/{5})", "({1}/{2}) / ({4}/{5})"}
        ElseIf equationType = [type].multiplication Then
            equationTemplates = {"({0} + {1}/{2}) * ({3} + {4}/{5})", "({1}/{2}) * ({3} + {4}/{5})", "({0} + {1}/{2}) * ({4}/{5})", "({1}/{2}) * ({4}/{5})"}
        End If
        ' Chooses the template that leaves out a zero whole number. Both positive gives 0, only
        ' the second positive gives 1 and neither gives 3; every other case, such as only the
        ' first positive or a negative whole number, gives 2. For example, 0 and 2 give "({1}/{2})
        ' / ({3} + {4}/{5})".
        Dim templateI As Integer = If(wholeNumber1 > 0 And wholeNumber2 > 0, 0, If(wholeNumber1 = 0 And wholeNumber2 > 0, 1, If(wholeNumber1 = 0 And wholeNumber2 = 0, 3, 2)))

        steps.Add("Solve:")
        steps.Add(String.Format(equationTemplates(templateI), wholeNumber1, numerator1, denominator1, wholeNumber2, numerator2, denominator2))

        ' Improper numerator = numerator + whole * denominator, so 1 2/3 gives 2 + 1*3 = 5,
        ' written as 5/3.
        fsNumerator1 = numerator1
        fsNumerator1 += wholeNumber1 * denominator1
        fsDenominator1 = denominator1
        fsNumerator2 = numerator2
        fsNumerator2 += wholeNumber2 * denominator2
        fsDenominator2 = denominator2
        If equationType = [type].division Then
            ' Skipped when neither operand has a whole number, because the improper form would
            ' only repeat the problem line.
            If wholeNumber1 <> 0 Or wholeNumber2 <> 0 Then
                steps.Add("Convert to improper fractions:")
                steps.Add(String.Format("({0}/{1}) / ({2}/{3})", fsNumerator1, fsDenominator1, fsNumerator2, fsDenominator2))
            End If
        Else
            If wholeNumber1 <> 0 Or wholeNumber2 <> 0 Then
                steps.Add("Convert to improper fractions:")
                steps.Add(String.Format("({0}/{1}) * ({2}/{3})", fsNumerator1, fsDenominator1, fsNumerator2, fsDenominator2))
            End If
        End If

        If equationType = [type].division Then
            ' Dividing equals multiplying by the reciprocal, so only the second fraction is
            ' swapped: (5/3) / (7/4) becomes (5/3) * (4/7).
            ssNumerator1 = fsNumerator1
            ssDenominator1 = fsDenominator1
            ssNumerator2 = fsDenominator2
            ssDenominator2 = fsNumerator2
            steps.Add("Convert to multiplication:")
            steps.Add(String.Format("({0}/{1}) * ({2}/{3})", ssNumerator1, ssDenominator1, ssNumerator2, ssDenominator2))
        Else
            ssNumerator1 = fsNumerator1
            ssDenominator1 = fsDenominator1
            ssNumerator2 = fsNumerator2
            ssDenominator2 = fsDenominator2
        End If

        ' The ts values start as copies, so an operand that cancels nothing keeps its value.
        tsNumerator1 = ssNumerator1
        tsDenominator1 = ssDenominator1
        tsNumerator2 = ssNumerator2
        tsDenominator2 = ssDenominator2

        ' Range(2, min) yields 2 through min+1, and LastOrDefault keeps the largest value that
        ' divides both numbers. That is their greatest common divisor when it is at least 2; the
        ' result is 0 when they share no factor or min is 0. This search pairs the first numerator
        ' with the second denominator. Example: 4 and 6 give the range 2..5, so the factor is 2
        ' and the values become 2 and 3.
        Dim validFactor As Integer = Enumerable.Range(2, Math.Min(ssNumerator1, ssDenominator2)).LastOrDefault(Function(factor) ssNumerator1 Mod factor = 0 AndAlso ssDenominator2 Mod factor = 0)
        ' A result of 0 means there is no shared factor, so the copies stay as they are.
        If validFactor > 0 Then
            tsNumerator1 = ssNumerator1 \ validFactor
            tsDenominator2 = ssDenominator2 \ validFactor
        End If

        ' The same search on the other diagonal: first denominator with second numerator.
        validFactor = Enumerable.Range(2, Math.Min(ssDenominator1, ssNumerator2)).LastOrDefault(Function(factor) ssDenominator1 Mod factor = 0 AndAlso ssNumerator2 Mod factor = 0)
        If validFactor > 0 Then
            tsNumerator2 = ssNumerator2 \ validFactor
            tsDenominator1 = ssDenominator1 \ validFactor
        End If

        ' Each changed value is followed by its old value in square brackets, which is the form
        ' drawStep's second pattern reads to draw strike-outs. For example, (1/2) * (2/3) cancels
        ' the two 2s and gives "(1/1[2]) * (1[2]/3)". The operator here is always "*".
        Dim multiplicationString = String.Format("({0}{4}/{1}{5}) * ({2}{6}/{3}{7})", tsNumerator1, tsDenominator1, tsNumerator2, tsDenominator2, If(tsNumerator1 <> ssNumerator1, String.Format("[{0}]", ssNumerator1), ""), If(tsDenominator1 <> ssDenominator1, String.Format("[{0}]", ssDenominator1), ""), If(tsNumerator2 <> ssNumerator2, String.Format("[{0}]", ssNumerator2), ""), If(tsDenominator2 <> ssDenominator2, String.Format("[{0}]", ssDenominator2), ""))
        ' When nothing cancelled, the string has no brackets and equals the previous expression,
        ' which is already "(a/b) * (c/d)", so the step is left out.
        If multiplicationString <> steps(steps.Count - 1) Then
            steps.Add("Simplified (cancelling):")
            steps.Add(multiplicationString)
        End If
        ' Multiplies straight across: (1/1) * (1/3) gives 1/3.
        a1Numerator1 = tsNumerator1 * tsNumerator2
        a1Denominator1 = tsDenominator1 * tsDenominator2
        steps.Add("Equals:")
        steps.Add(String.Format("{0}/{1}", a1Numerator1, a1Denominator1))

        'now simplify if possible
        validFactor = Enumerable.Range(2, Math.Min(a1Numerator1, a1Denominator1)).LastOrDefault(Function(factor) a1Numerator1 Mod factor = 0 AndAlso a1Denominator1 Mod factor = 0)
        ' A common factor can survive cross-cancelling when an input fraction was not in lowest
        ' terms. For example, (2/4) * (1/3) cancels nothing and gives 2/12; the search above
        ' reduces that by 2 to 1/6, which is shown as a second "Equals:" step.
        If validFactor > 0 Then
            a1Numerator1 = a1Numerator1 \ validFactor
            a1Denominator1 = a1Denominator1 \ validFactor
            steps.Add("Equals:")
            steps.Add(String.Format("{0}/{1}", a1Numerator1, a1Denominator1))
        End If

        'now convert to a magic fraction (wholenumber + numerator/denominator)
        a2WholeNumber = a1Numerator1 \ a1Denominator1
        ' The integer division just above gives the whole part and Mod gives the remainder, so 7/2
        ' gives 3 and 1/2. A zero product denominator, as when dividing by 0/5, makes that
        ' division throw DivideByZeroException.
        a2Numerator1 = a1Numerator1 Mod a1Denominator1
        a2Denominator1 = a1Denominator1

        Dim finalResult As String = ""
        ' gcd(remainder, d) equals gcd(numerator, d), so after the reduction above this search
        ' normally finds nothing. A zero remainder also gives an empty range and therefore 0.
        validFactor = Enumerable.Range(2, Math.Min(a2Numerator1, a2Denominator1)).LastOrDefault(Function(factor) a2Numerator1 Mod factor = 0 AndAlso a2Denominator1 Mod factor = 0)
        If validFactor > 0 Then
            ' A zero whole part is dropped, so a proper fraction is written as just "n/d".
            If a2WholeNumber > 0 Then
                finalResult = String.Format("{0} + ({1}/{2})", a2WholeNumber, a2Numerator1 \ validFactor, a2Denominator1 \ validFactor)
            Else
                finalResult = String.Format("{0}/{1}", a2Numerator1 \ validFactor, a2Denominator1 \ validFactor)
            End If
        Else
            If a2WholeNumber > 0 Then
                finalResult = String.Format("{0} + ({1}/{2})", a2WholeNumber, a2Numerator1, a2Denominator1)
            Else
                finalResult = String.Format("{0}/{1}", a2Numerator1, a2Denominator1)
            End If
        End If
        ' Skipped when the result has no whole part and matches the last fraction, so that 1/3 is
        ' not written twice.
        If finalResult <> steps(steps.Count - 1) Then
            steps.Add("Equals:")
            steps.Add(finalResult)
        End If
    End Sub

    ''' <summary>
    ''' Renders the expression at stepIndex into a new 300x80 tile and moves stepIndex past the next
    ''' label. It returns a bitmap with every tile drawn so far stacked top to bottom. calculate
    ''' must run first; calling this more times than there are expressions makes the steps lookup
    ''' throw ArgumentOutOfRangeException. Text that matches none of the three patterns leaves the
    ''' tile blank white.
    ''' </summary>
    Public Function drawStep() As Bitmap
        Dim theText = steps(stepIndex)
        stepIndex += 2
        Dim stepImage As Bitmap = New Bitmap(300, 80)
        stepImages.Add(stepImage)
        Dim mathGraph = Graphics.FromImage(stepImages(stepImages.Count - 1))

        mathGraph.Clear(Color.White)

        ' Line heights of the large and small fonts. The small height is the vertical step from
        ' numerator to bar to denominator, so a stacked fraction is two small lines tall.
        Dim inputHeights As Integer() = {mathGraph.MeasureString("1", largeFont).Height, mathGraph.MeasureString("1", smallFont).Height}
        ' Centres one large-font line vertically in the 80-pixel tile.
        Dim startHeight = (80 - inputHeights(0)) \ 2
        ' The first pattern reads a problem or improper line, "(W + N/D) op (W + N/D)", with
        ' optional whole parts. The second reads the cancelled line, with an optional [old] value
        ' after each number. The third reads a result, either "N/D" or "W + (N/D)". Order matters:
        ' a plain "(a/b) * (c/d)" matches both of the first two patterns and is handled by the
        ' first.
        Dim ExpressionRegexes = New Regex() {New Regex("^\((\d+\s\+\s)?(\d+)\/(\d+)\)(\s[\*|\/]\s)\((\d+\s\+\s)?(\d+)\/(\d+)\)$"),
                New Regex("^\((\d+)(\[(\d+)\])?\/(\d+)(\[(\d+)\])?\)(\s[\*|\/]\s)\((\d+)(\[(\d+)\])?\/(\d+)(\[(\d+)\])?\)$"),
                New Regex("^(((\d+)\/(\d+)$)|((\d+)\s\+\s\(((\d+)\/(\d+))\)))$")}

        ' Left margin; each item drawn adds its width here, so items are laid out left to right.
        Dim startX = 12
        If ExpressionRegexes(0).IsMatch(theText) Then
            Dim theParts As Match = ExpressionRegexes(0).Match(theText)

            ' Groups 1 and 5 include the trailing " + ", which is trimmed off before parsing. When
            ' they are absent they are empty, the whole number parses as 0, and nothing is drawn
            ' for it.
            Dim string1 = theParts.Groups(1).Value
            Dim string2 = theParts.Groups(5).Value

            Dim wholeNumber1 As Integer
            Dim numerator1 As Integer
            Dim denominator1 As Integer
            Dim operator0 As String
            Dim wholeNumber2 As Integer
            Dim numerator2 As Integer
            Dim denominator2 As Integer
            Integer.TryParse(string1.TrimEnd({"+"c, " "c}), wholeNumber1)
            Integer.TryParse(theParts.Groups(2).Value, numerator1)
            Integer.TryParse(theParts.Groups(3).Value, denominator1)
            operator0 = theParts.Groups(4).Value
            Integer.TryParse(string2.TrimEnd({"+"c, " "c}), wholeNumber2)
            Integer.TryParse(theParts.Groups(6).Value, numerator2)
            Integer.TryParse(theParts.Groups(7).Value, denominator2)

            If wholeNumber1 > 0 Then
                mathGraph.DrawString(wholeNumber1.ToString, largeFont, Brushes.Black, startX, startHeight)
                startX += CInt(mathGraph.MeasureString(wholeNumber1.ToString, largeFont).Width)
            End If
            ' Same layout as drawFraction: numerator on the top small line, denominator on the
            ' next, and a bar between them as wide as the wider number. The narrower number moves
            ' right by half the width difference. The Single widths are narrowed to Integer by
            ' implicit VB conversion.
            Dim textWidths As Integer() = {mathGraph.MeasureString(numerator1.ToString, smallFont).Width, mathGraph.MeasureString(denominator1.ToString, smallFont).Width}
            Dim offset As Integer
            If textWidths(0) > textWidths(1) Then
                offset = (textWidths(0) - textWidths(1)) \ 2
                mathGraph.DrawString(numerator1.ToString, smallFont, Brushes.Black, startX, startHeight)
                mathGraph.DrawString(denominator1.ToString, smallFont, Brushes.Black, startX + offset, startHeight + inputHeights(1))
                mathGraph.DrawLine(Pens.Black, startX, startHeight + inputHeights(1), startX + textWidths(0), startHeight + inputHeights(1))
                startX += textWidths(0)
            ElseIf textWidths(1) > textWidths(0) Then
                offset = (textWidths(1) - textWidths(0)) \ 2
                mathGraph.DrawString(numerator1.ToString, smallFont, Brushes.Black, startX + offset, startHeight)
                mathGraph.DrawString(denominator1.ToString, smallFont, Brushes.Black, startX, startHeight + inputHeights(1))
                mathGraph.DrawLine(Pens.Black, startX, startHeight + inputHeights(1), startX + textWidths(1), startHeight + inputHeights(1))
                startX += textWidths(1)
            Else
                mathGraph.DrawString(numerator1.ToString, smallFont, Brushes.Black, startX, startHeight)
                mathGraph.DrawString(denominator1.ToString, smallFont, Brushes.Black, startX, startHeight + inputHeights(1))
                mathGraph.DrawLine(Pens.Black, startX, startHeight + inputHeights(1), startX + textWidths(0), startHeight + inputHeights(1))
                startX += textWidths(0)
            End If

            ' Group 4 keeps its surrounding spaces, so its measured width also leaves a gap on
            ' each side of the operator.
            mathGraph.DrawString(operator0, largeFont, Brushes.Black, startX, startHeight)
            startX += CInt(mathGraph.MeasureString(operator0, largeFont).Width)

            If wholeNumber2 > 0 Then
                mathGraph.DrawString(wholeNumber2.ToString, largeFont, Brushes.Black, startX, startHeight)
                startX += CInt(mathGraph.MeasureString(wholeNumber2.ToString, largeFont).Width)
            End If
            textWidths = {mathGraph.MeasureString(numerator2.ToString, smallFont).Width, mathGraph.MeasureString(denominator2.ToString, smallFont).Width}
            If textWidths(0) > textWidths(1) Then
                offset = (textWidths(0) - textWidths(1)) \ 2
                mathGraph.DrawString(numerator2.ToString, smallFont, Brushes.Black, startX, startHeight)
                mathGraph.DrawString(denominator2.ToString, smallFont, Brushes.Black, startX + offset, startHeight + inputHeights(1))
                mathGraph.DrawLine(Pens.Black, startX, startHeight + inputHeights(1), startX + textWidths(0), startHeight + inputHeights(1))
                startX += textWidths(0)
            ElseIf textWidths(1) > textWidths(0) Then
                offset = (textWidths(1) - textWidths(0)) \ 2
                mathGraph.DrawString(numerator2.ToString, smallFont, Brushes.Black, startX + offset, startHeight)
                mathGraph.DrawString(denominator2.ToString, smallFont, Brushes.Black, startX, startHeight + inputHeights(1))
                mathGraph.DrawLine(Pens.Black, startX, startHeight + inputHeights(1), startX + textWidths(1), startHeight + inputHeights(1))
                startX += textWidths(1)
            Else
                mathGraph.DrawString(numerator2.ToString, smallFont, Brushes.Black, startX, startHeight)
                mathGraph.DrawString(denominator2.ToString, smallFont, Brushes.Black, startX, startHeight + inputHeights(1))
                mathGraph.DrawLine(Pens.Black, startX, startHeight + inputHeights(1), startX + textWidths(0), startHeight + inputHeights(1))
                startX += textWidths(0)
            End If

        ElseIf ExpressionRegexes(1).IsMatch(theText) Then
            Dim theParts As Match = ExpressionRegexes(1).Match(theText)
            Dim numerator1 As Integer
            Dim oldDenominator1 As Integer
            Dim numerator2 As Integer
            Dim oldDenominator2 As Integer
            Dim oldNumerator1 As Integer
            Dim oldNumerator2 As Integer
            Dim denominator1 As Integer
            Dim denominator2 As Integer
            Dim operator0 As String
            ' Groups 3, 6, 10 and 13 are the bracketed old values inside the optional groups 2, 5,
            ' 9 and 12.
            Integer.TryParse(theParts.Groups(1).Value, numerator1)
            Integer.TryParse(theParts.Groups(3).Value, oldNumerator1)
            Integer.TryParse(theParts.Groups(4).Value, denominator1)
            Integer.TryParse(theParts.Groups(6).Value, oldDenominator1)
            operator0 = theParts.Groups(7).Value.Trim
            Integer.TryParse(theParts.Groups(8).Value, numerator2)
            Integer.TryParse(theParts.Groups(10).Value, oldNumerator2)
            Integer.TryParse(theParts.Groups(11).Value, denominator2)
            Integer.TryParse(theParts.Groups(13).Value, oldDenominator2)

            ' Row 0 is the first fraction and row 1 the second; the columns are new numerator, old
            ' numerator, new denominator and old denominator.
            Dim textWidths(1, 3) As Integer
            textWidths(0, 0) = mathGraph.MeasureString(numerator1.ToString, smallFont).Width
            textWidths(0, 1) = mathGraph.MeasureString(oldNumerator1.ToString, smallFont).Width
            textWidths(0, 2) = mathGraph.MeasureString(denominator1.ToString, smallFont).Width
            textWidths(0, 3) = mathGraph.MeasureString(oldDenominator1.ToString, smallFont).Width
            textWidths(1, 0) = mathGraph.MeasureString(numerator2.ToString, smallFont).Width
            textWidths(1, 1) = mathGraph.MeasureString(oldNumerator2.ToString, smallFont).Width
            textWidths(1, 2) = mathGraph.MeasureString(denominator2.ToString, smallFont).Width
            textWidths(1, 3) = mathGraph.MeasureString(oldDenominator2.ToString, smallFont).Width

            ' The old values are the bracketed ones, which parse as 0 when absent. They are drawn
            ' and struck through, and the new ones are written above or below.
            If oldNumerator1 > 0 And oldDenominator1 > 0 Then
                Dim lastWidths = {textWidths(0, 1), textWidths(0, 3)}
                ' Half the width difference, the same centring that drawFraction uses, so the
                ' strike line sits over the narrower number.
                Dim offset As Integer = Math.Abs((lastWidths(0) - lastWidths(1)) \ 2)
                Dim leftEdge As Integer
                ' Keeps the left edge, because drawFraction moves startX past the fraction
                ' through ByRef.
                leftEdge = startX
                drawFraction(mathGraph, lastWidths, {oldNumerator1, oldDenominator1}, inputHeights, startX, startHeight)
                strikeOut(mathGraph, lastWidths, {numerator1, denominator1}, inputHeights, leftEdge, startHeight, offset, "both")
            ElseIf oldNumerator1 > 0 And oldDenominator1 = 0 Then
                ' Only the numerator changed, so the old numerator is drawn over the unchanged
                ' denominator and only the top is struck.
                Dim lastWidths = {textWidths(0, 1), textWidths(0, 2)}
                Dim offset As Integer = Math.Abs((lastWidths(0) - lastWidths(1)) \ 2)
                Dim leftEdge As Integer
                leftEdge = startX
                drawFraction(mathGraph, lastWidths, {oldNumerator1, denominator1}, inputHeights, startX, startHeight)
                strikeOut(mathGraph, lastWidths, {numerator1, denominator1}, inputHeights, leftEdge, startHeight, offset, "top")
            ElseIf oldNumerator1 = 0 And oldDenominator1 > 0 Then
                ' Only the denominator changed, so the unchanged numerator sits over the old
                ' denominator and only the bottom is struck.
                Dim lastWidths = {textWidths(0, 0), textWidths(0, 3)}
                Dim offset As Integer = Math.Abs((lastWidths(0) - lastWidths(1)) \ 2)
                Dim leftEdge As Integer
                leftEdge = startX
                drawFraction(mathGraph, lastWidths, {numerator1, oldDenominator1}, inputHeights, startX, startHeight)
                strikeOut(mathGraph, lastWidths, {numerator1, denominator1}, inputHeights, leftEdge, startHeight, offset, "bottom")
            ElseIf oldNumerator1 = 0 And oldDenominator1 = 0 Then
                ' Nothing changed in this fraction, so it is drawn plainly and no offset is
                ' needed.
                Dim lastWidths = {textWidths(0, 0), textWidths(0, 2)}
                drawFraction(mathGraph, lastWidths, {numerator1, denominator1}, inputHeights, startX, startHeight)
            End If

            ' The operator was trimmed, so unlike the first branch its spaces are gone and only
            ' its own width separates the fractions.
            mathGraph.DrawString(operator0, largeFont, Brushes.Black, startX, startHeight)
            startX += CInt(mathGraph.MeasureString(operator0, largeFont).Width)

            ' The second fraction goes through the same four cases as the first, using row 1 of
            ' the widths.
            If oldNumerator2 > 0 And oldDenominator2 > 0 Then
                Dim lastWidths = {textWidths(1, 1), textWidths(1, 3)}
                Dim offset As Integer = Math.Abs((lastWidths(0) - lastWidths(1)) \ 2)
                Dim leftEdge As Integer
                leftEdge = startX
                drawFraction(mathGraph, lastWidths, {oldNumerator2, oldDenominator2}, inputHeights, startX, startHeight)
                strikeOut(mathGraph, lastWidths, {numerator2, denominator2}, inputHeights, leftEdge, startHeight, offset, "both")
            ElseIf oldNumerator2 > 0 And oldDenominator2 = 0 Then
                Dim lastWidths = {textWidths(1, 1), textWidths(1, 2)}
                Dim offset As Integer = Math.Abs((lastWidths(0) - lastWidths(1)) \ 2)
                Dim leftEdge As Integer
                leftEdge = startX
                drawFraction(mathGraph, lastWidths, {oldNumerator2, denominator2}, inputHeights, startX, startHeight)
                strikeOut(mathGraph, lastWidths, {numerator2, denominator2}, inputHeights, leftEdge, startHeight, offset, "top")
            ElseIf oldNumerator2 = 0 And oldDenominator2 > 0 Then
                Dim lastWidths = {textWidths(1, 0), textWidths(1, 3)}
                Dim offset As Integer = Math.Abs((lastWidths(0) - lastWidths(1)) \ 2)
                Dim leftEdge As Integer
                leftEdge = startX
                drawFraction(mathGraph, lastWidths, {numerator2, oldDenominator2}, inputHeights, startX, startHeight)
                strikeOut(mathGraph, lastWidths, {numerator2, denominator2}, inputHeights, leftEdge, startHeight, offset, "bottom")
            ElseIf oldNumerator2 = 0 And oldDenominator2 = 0 Then
                Dim lastWidths = {textWidths(1, 0), textWidths(1, 2)}
                drawFraction(mathGraph, lastWidths, {numerator2, denominator2}, inputHeights, startX, startHeight)
            End If


        ElseIf ExpressionRegexes(2).IsMatch(theText) Then
            Dim theParts As Match = ExpressionRegexes(2).Match(theText)
            Dim numerator0 As Integer
            Dim denominator0 As Integer
            Dim wholeNumber0 As Integer
            Dim numerator00 As Integer
            Dim denominator00 As Integer
            ' Only one alternative of the pattern matches, so the other alternative's groups are
            ' empty and parse as 0. Groups 3 and 4 hold a plain "N/D"; groups 6, 8 and 9 hold the
            ' mixed form.
            Integer.TryParse(theParts.Groups(3).Value, numerator0)
            Integer.TryParse(theParts.Groups(4).Value, denominator0)
            Integer.TryParse(theParts.Groups(6).Value, wholeNumber0)
            Integer.TryParse(theParts.Groups(8).Value, numerator00)
            Integer.TryParse(theParts.Groups(9).Value, denominator00)
            If wholeNumber0 > 0 Then
                mathGraph.DrawString(wholeNumber0.ToString, largeFont, Brushes.Black, startX, startHeight)
                startX += CInt(mathGraph.MeasureString(wholeNumber0.ToString, largeFont).Width)
            End If
            Dim textWidths As Integer()
            ' A positive group-3 value marks the plain form; otherwise the fraction inside the
            ' mixed form is drawn after its whole number.
            If numerator0 > 0 Then
                textWidths = {mathGraph.MeasureString(numerator0.ToString, smallFont).Width, mathGraph.MeasureString(denominator0.ToString, smallFont).Width}
                drawFraction(mathGraph, textWidths, {numerator0, denominator0}, inputHeights, startX, startHeight)
            Else
                textWidths = {mathGraph.MeasureString(numerator00.ToString, smallFont).Width, mathGraph.MeasureString(denominator00.ToString, smallFont).Width}
                drawFraction(mathGraph, textWidths, {numerator00, denominator00}, inputHeights, startX, startHeight)
            End If

        End If
        mathGraph.Dispose()

        ' Rebuilds the composite at index 0 on every call, with one 80-pixel band per tile. After
        ' three calls, for example, tiles 1 to 3 exist, the composite is 300x240, and tile i sits
        ' at y = (i-1)*80.
        stepImages(0) = New Bitmap(300, (stepImages.Count - 1) * 80)
        Dim combinedGraph = Graphics.FromImage(stepImages(0))
        For stepImageI = 1 To stepImages.Count - 1
            combinedGraph.DrawImage(stepImages(stepImageI), New Point(0, (stepImageI - 1) * 80))
        Next
        combinedGraph.Dispose()
        Return stepImages(0)
    End Function
    ''' <summary>
    ''' Draws values(0) over values(1) at startX, with a bar between them as wide as the wider of
    ''' the two widths. The narrower value is centred by half the difference, so widths 20 and 10
    ''' shift it 5 pixels right. startX is ByRef and comes back moved past the fraction, ready for
    ''' the next item.
    ''' </summary>
    Private Sub drawFraction(gr As Graphics, widths As Integer(), values As Integer(), inHeights As Integer(), ByRef startX As Integer, startY As Integer)
        Dim offset As Integer
        If widths(0) > widths(1) Then
            offset = (widths(0) - widths(1)) \ 2
            gr.DrawString(values(0).ToString, smallFont, Brushes.Black, startX, startY)
            gr.DrawString(values(1).ToString, smallFont, Brushes.Black, startX + offset, startY + inHeights(1))
            gr.DrawLine(Pens.Black, startX, startY + inHeights(1), startX + widths(0), startY + inHeights(1))
            startX += widths(0)
        ElseIf widths(1) > widths(0) Then
            offset = (widths(1) - widths(0)) \ 2
            gr.DrawString(values(0).ToString, smallFont, Brushes.Black, startX + offset, startY)
            gr.DrawString(values(1).ToString, smallFont, Brushes.Black, startX, startY + inHeights(1))
            gr.DrawLine(Pens.Black, startX, startY + inHeights(1), startX + widths(1), startY + inHeights(1))
            startX += widths(1)
        Else
            gr.DrawString(values(0).ToString, smallFont, Brushes.Black, startX, startY)
            gr.DrawString(values(1).ToString, smallFont, Brushes.Black, startX, startY + inHeights(1))
            gr.DrawLine(Pens.Black, startX, startY + inHeights(1), startX + widths(0), startY + inHeights(1))
            startX += widths(0)
        End If
    End Sub
    ''' <summary>
    ''' Crosses out numbers that drawFraction has already drawn at startX and writes their
    ''' replacements. "top" draws a diagonal over the numerator from its lower left to its upper
    ''' right and writes values(0) one small line above it. "bottom" draws a diagonal from the
    ''' bottom of the denominator up to the bar and writes values(1) just below it. widths are those
    ''' of the struck numbers, and each replacement starts 6 pixels right of its slash.
    ''' </summary>
    Private Sub strikeOut(gr As Graphics, widths As Integer(), values As Integer(), inHeights As Integer(), startX As Integer, startY As Integer, offset As Integer, which As String)
        If widths(0) > widths(1) Then
            If which = "top" Or which = "both" Then
                gr.DrawLine(Pens.Black, startX, startY + inHeights(1), startX + widths(0), startY)
                gr.DrawString(values(0).ToString, smallFont, Brushes.Black, startX + 6, startY - inHeights(1))
            End If
            If which = "bottom" Or which = "both" Then
                ' Here the denominator is the narrower one, so its slash starts at the centring
                ' offset where drawFraction placed it.
                gr.DrawLine(Pens.Black, startX + offset, startY + inHeights(1) * 2, startX + offset + widths(1), startY + inHeights(
                            1))
                gr.DrawString(values(1).ToString, smallFont, Brushes.Black, startX + offset + 6, startY + inHeights(1) * 2
                              )
            End If
        ElseIf widths(1) > widths(0) Then
            If which = "top" Or which = "both" Then
                ' Here the numerator is the narrower one, so its slash and replacement start at
                ' the centring offset.
                gr.DrawLine(Pens.Black, startX + offset, startY + inHeights(1), startX + offset + widths(0), startY)
                gr.DrawString(values(0).ToString, smallFont, Brushes.Black, startX + offset + 6, startY - inHeights(1))
            End If
            If which = "bottom" Or which = "both" Then
                gr.DrawLine(Pens.Black, startX, startY + inHeights(1) * 2, startX + widths(1), startY + inHeights(1))
                gr.DrawString(values(1).ToString, smallFont, Brushes.Black, startX + 6, startY + inHeights(1) * 2)
            End If
        Else
            ' With equal widths both numbers start at startX, so the offset is not used.
            If which = "top" Or which = "both" Then
                gr.DrawLine(Pens.Black, startX, startY + inHeights(1), startX + widths(0), startY)
                gr.DrawString(values(0).ToString, smallFont, Brushes.Black, startX + 6, startY - inHeights(1))
            End If
            If which = "bottom" Or which = "both" Then
                gr.DrawLine(Pens.Black, startX, startY + inHeights(1) * 2, startX + widths(1), startY + inHeights(1))
                gr.DrawString(values(1).ToString, smallFont, Brushes.Black, startX + 6, startY + inHeights(1) * 2)
            End If
        End If
    End Sub


End Class
