Public Class rounding
    Public Shared Function toInteger(ByVal value As Decimal) As Integer
        ' Nearest whole number; halves go away from zero, so 89.5 gives 90.
        Return CInt(Math.Round(value, MidpointRounding.AwayFromZero))
    End Function
End Class
