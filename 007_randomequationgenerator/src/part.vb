''' <summary>
''' Holds one term of a linear equation (an x coefficient, an optional outer factor, an operator, a
''' constant and a divisor) and converts it to and from text. The constructor splits a string by the
''' style it is given, and ToString writes the same layout back, so a part can be copied by parsing
''' its own ToString. The style decides which fields are read and written. Fields it does not cover
''' stay at zero or Nothing.
''' </summary>
Public Class part
    'general style e.g. 10x + 2 / 5
    Private _xMultiplier As Int32
    ''' <summary>
    ''' Outer factor written before the parentheses. Only the multiplied style reads or writes it.
    ''' </summary>
    Private _multiplier As Int32
    ''' <summary>
    ''' Operator between the x term and the constant, kept as text ("+" or "-") and compared as a
    ''' string by the solver.
    ''' </summary>
    Private _mathOp As String
    Private _modifier As Int32
    ''' <summary>
    ''' Stays zero in every style without a divisor.
    ''' </summary>
    Private _divisor As Int32
    Private _style As partStyle
    Public Property xMultiplier As Int32
        Get
            Return Me._xMultiplier
        End Get
        Set(ByVal value As Int32)
            Me._xMultiplier = value
        End Set
    End Property
    Public Property multiplier As Int32
        Get
            Return Me._multiplier
        End Get
        Set(ByVal value As Int32)
            Me._multiplier = value
        End Set
    End Property
    Public Property mathOp As String
        Get
            Return Me._mathOp
        End Get
        Set(ByVal value As String)
            Me._mathOp = value
        End Set
    End Property
    Public Property modifier As Int32
        Get
            Return Me._modifier
        End Get
        Set(ByVal value As Int32)
            Me._modifier = value
        End Set
    End Property
    Public Property divisor As Int32
        Get
            Return Me._divisor
        End Get
        Set(ByVal value As Int32)
            Me._divisor = value
        End Set
    End Property
    Public Property currentStyle As partStyle
        Get
            Return Me._style
        End Get
        Set(ByVal value As partStyle)
            Me._style = value
        End Set
    End Property
    ''' <summary>
    ''' Values after general are powers of two, so styles can be combined with Or. noDivisor Or
    ''' noModifier is 10 and noDivisor Or noXMultiplier is 6, and each combination has its own Case
    ''' below.
    ''' </summary>
    Public Enum partStyle
        general = 0
        multiplied = 1
        noDivisor = 2
        noXMultiplier = 4
        noModifier = 8
    End Enum
    ''' <summary>
    ''' Tokens are found by splitting on single spaces at fixed positions, e.g. "10x + 2 / 5" gives
    ''' 10x, +, 2, /, 5. Val reads only leading digits, so Val of the whole string gives the x
    ''' coefficient 10. A bare x, as ToString writes a coefficient of 1, is read as 1.
    ''' </summary>
    Public Sub New(ByVal s As String, ByVal style As partStyle)
        Me.currentStyle = style
        ' A style with no matching Case leaves every field at its default.
        Select Case style
            Case partStyle.general
                ' IIf evaluates both branches, so Val(s) also runs for a bare x, where it returns
                ' 0 and is discarded. Val returns a Double, which is converted to Int32 here.
                Me.xMultiplier = IIf(s.StartsWith("x"), 1, Val(s))
                Me.mathOp = s.Split(" ")(1)
                Me.modifier = Val(s.Split(" ")(2))
                Me.divisor = Val(s.Split(" ")(4))
            Case partStyle.multiplied
                ' Val stops at "(", giving the outer factor. The text after "(" is read the same
                ' way for the x coefficient. Splitting "3(10x + 2 / 5)" on spaces gives 3(10x, +,
                ' 2, /, 5), so the operator, constant and divisor keep their positions, and Val of
                ' "5)" is 5.
                Me.multiplier = Val(s)
                Me.xMultiplier = IIf(s.Split("(")(1).StartsWith("x"), 1, Val(s.Split("(")(1)))
                Me.mathOp = s.Split(" ")(1)
                Me.modifier = Val(s.Split(" ")(2))
                Me.divisor = Val(s.Split(" ")(4))
            Case partStyle.noDivisor
                ' Only the first three tokens are read, so a general-style string parsed here
                ' loses its " / n".
                Me.xMultiplier = IIf(s.StartsWith("x"), 1, Val(s))
                Me.mathOp = s.Split(" ")(1)
                Me.modifier = Val(s.Split(" ")(2))
            Case partStyle.noDivisor Or partStyle.noModifier
                ' A lone x term such as "24x". mathOp, modifier and divisor stay unset.
                Me.xMultiplier = IIf(s.StartsWith("x"), 1, Val(s))
            Case partStyle.noDivisor Or partStyle.noXMultiplier
                ' A lone constant, possibly negative, such as "-6".
                Me.modifier = Val(s)
        End Select
    End Sub
    Public Overrides Function ToString() As String
        Select Case Me.currentStyle
            Case partStyle.general
                ' Every coefficient but 1 is written in front of x; a bare x is read back as 1.
                Dim showCoefficient As Boolean = Me.xMultiplier <> 1
                ' For example, xMultiplier 10, mathOp "+", modifier 2 and divisor 5 give "10x + 2
                ' / 5". A negative constant prints as "+ -2", which Val reads back as -2.
                Dim text = IIf(showCoefficient = True, Me.xMultiplier.ToString() + "x " + Me.mathOp + " " + Me.modifier.ToString + " / " + Me.divisor.ToString, "x " + Me.mathOp + " " + Me.modifier.ToString + " / " + Me.divisor.ToString)
                Return text
            Case partStyle.multiplied
                Dim showCoefficient As Boolean = Me.xMultiplier <> 1
                Dim text = IIf(showCoefficient = True,
                            Me.multiplier.ToString + "(" + Me.xMultiplier.ToString + "x " + Me.mathOp + " " + Me.modifier.ToString + " / " + Me.divisor.ToString + ")",
                            Me.multiplier.ToString + "(x " + Me.mathOp + " " + Me.modifier.ToString + " / " + Me.divisor.ToString + ")")

                Return text
            Case partStyle.noDivisor
                Dim showCoefficient As Boolean = Me.xMultiplier <> 1
                Dim s As String
                ' s always includes the coefficient, and IIf then picks the bare-x form when the
                ' coefficient is 1.
                s = Me.xMultiplier.ToString + "x " + Me.mathOp + " " + Me.modifier.ToString
                Dim text = IIf(showCoefficient = True,
                            s,
                            "x " + Me.mathOp + " " + Me.modifier.ToString)

                Return text
            Case partStyle.noDivisor Or partStyle.noModifier
                Return IIf(Me.xMultiplier <> 1, Me.xMultiplier.ToString + "x", "x")
            Case partStyle.noDivisor Or partStyle.noXMultiplier
                Return Me.modifier.ToString
        End Select
        ' Reached for any style not listed above.
        Return String.Empty
    End Function
End Class
