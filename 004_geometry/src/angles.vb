''' <summary>
''' Turns the direction between two points into degrees: complexAngle gives the raw slope
''' arctangent, and FindAngle gives a whole-degree bearing from 0 to 360.
''' </summary>
Public Class angles
    Public Shared Function complexAngle(ByVal p1 As Point, ByVal p2 As Point) As Single
        Return CSng(Math.Atan((p1.Y - p2.Y) / (p1.X - p2.X)) * (180 / Math.PI))
    End Function

    Public Shared Function FindAngle(ByVal p1 As Point, ByVal p2 As Point) As Integer
        Dim Angle As Integer = rounding.toInteger(CDec(Math.Atan((p1.Y - p2.Y) / (p1.X - p2.X)) * (180 / Math.PI)))
        If Angle = 0 Then
            If p1.X > p2.X Then Return 180
            If p2.X > p1.X Then Return 0
        End If
        ' Example: p1 (0,0) and p2 (1,-1) give -45, and since p2.Y <= p1.Y the result becomes 315.
        If p2.Y <= p1.Y Then
            If Angle > 0 Then
                Angle = Angle + 180
            Else
                Angle = Angle + 360
            End If
        Else
            If Angle < 0 Then Angle = Angle + 180
        End If
        Return Angle
    End Function
End Class
