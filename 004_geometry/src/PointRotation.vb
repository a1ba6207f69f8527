''' <summary>
''' Rotates points one place right into a new array, so {A,B,C} becomes {C,A,B}; the input stays
''' unchanged.
''' </summary>
Public Class PointRotation
    Public Shared Function rotateRight(pts As Point()) As Point()
        Dim arr(pts.GetUpperBound(0)) As Point
        arr(0) = pts(pts.GetUpperBound(0))
        For i = 0 To pts.GetUpperBound(0) - 1
            arr(i + 1) = pts(i)
        Next
        Return arr
    End Function
End Class
