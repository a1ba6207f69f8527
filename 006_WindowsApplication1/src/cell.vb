''' <summary>
''' One hexagon of the pattern grid: its column and row, the colour of its circle, and its text
''' with the text's colour. A class, so Form1 can recolour a cell found in its list in place.
''' </summary>
Public Class cell
    Public column As Integer
    Public row As Integer
    Public fillColor As Color
    Public textColor As Color
    Public text As String
End Class
