Public Class angles
    Public Shared Function complexAngle(ByVal p1 As Point, ByVal p2 As Point) As Single
        Return Math.Atan((p1.Y - p2.Y) / (p1.X - p2.X)) * (180 / Math.PI)
    End Function

    Public Shared Function FindAngle(ByVal p1 As Point, ByVal p2 As Point) As Integer
        Dim angle As Integer
        ' A vertical line divides by 0, and Atan of the infinity gives 90 or -90. Only identical
        ' points, whose 0 / 0 has no angle, divide by 1 instead.
        angle = Math.Round(Math.Atan((p1.Y - p2.Y) / If(p1 = p2, 1, (p1.X - p2.X))) * (180 / Math.PI), 0)
        ' Horizontal lines resolve here; identical points fall through.
        If angle = 0 Then
            If p1.X > p2.X Then Return 180
            If p2.X > p1.X Then Return 0
        End If
        ' Screen Y grows downward, so p2 above p1 yields 180 to 360; offset (10,-10) gives -45 +
        ' 360 = 315.
        If p2.Y <= p1.Y Then
            If angle > 0 Then
                angle += 180
            Else
                angle += 360
            End If
        Else
            If angle < 0 Then angle += 180
        End If
        Return angle
    End Function
End Class
