''' <summary>
''' Static geometry helpers for piece measurements.
''' </summary>
Public Class measurement

    'Find length of rectangle side.
    Public Shared Function lineLength(ByVal p1 As Point, ByVal p2 As Point) As Integer
        'Creates rectangle outlined by (pointA, pointC), (pointB, pointC) 
        'and returns length of diagonal (Math.Sqrt(Rectangle_Width ^ 2 + Rectangle_Height ^ 2)).
        Dim myLrect As Rectangle = normalizeRect(p1, p2)
        ' Euclidean distance, rounded to Integer. For example, (0,0) to (3,4) gives 5.
        Return Math.Sqrt(myLrect.Width ^ 2 + myLrect.Height ^ 2)
    End Function

    'Insures that rectangle coordinates begin in the top-left (even if points are inverted).
    Private Shared Function normalizeRect(ByVal p1 As Point, ByVal p2 As Point) As Rectangle
        ' Width and height come out non-negative in any point order. Equal coordinates give zero.
        Dim myrect As New Rectangle()
        If p1.X < p2.X Then 'if p1 is left from p2, set x, otherwise set Width
            myrect.X = p1.X
            myrect.Width = p2.X - p1.X
        Else
            myrect.X = p2.X
            myrect.Width = p1.X - p2.X
        End If
        If p1.Y < p2.Y Then 'if p1 is above p2, set y, otherwise set Height
            myrect.Y = p1.Y
            myrect.Height = p2.Y - p1.Y
        Else
            myrect.Y = p2.Y
            myrect.Height = p1.Y - p2.Y
        End If
        Return myrect
    End Function

End Class
