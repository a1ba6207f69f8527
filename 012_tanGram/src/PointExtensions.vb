Module PointExtensions
    ''' <summary>Returns the point moved by x across and y down, as Form1_Load places the right-angle marks.</summary>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function offsetPoint(ByVal pt As Point, ByVal x As Integer, ByVal y As Integer) As Point
        Return New Point(pt.X + x, pt.Y + y)
    End Function
End Module
