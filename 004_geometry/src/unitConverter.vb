Public Class unitConverter
    Public Shared Function pixelsSquaredToCMSquared(ByVal gr As Graphics, ByVal pixelsSquared As Decimal) As Decimal
        ' 2.54 cm to the inch, so at 96 dpi a pixel is 2.54 / 96 cm a side.
        Return pixelsSquared * CDec(2.54 / gr.DpiX) * CDec(2.54 / gr.DpiY)
    End Function
End Class
