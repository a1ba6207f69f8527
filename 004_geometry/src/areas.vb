''' <summary>
''' Computes a polygon's area with the trapezoid (shoelace) sum. Through its ByRef arguments it
''' returns the area in cm² and a worked text: symbolic terms, the same terms in pixels, then the
''' totals.
''' </summary>
Public Class areas
    Public Enum style As Integer
        circle
        pentagon
        hexagon
        pentagram
        hexagram
    End Enum

    Public Shared Sub getPolygonArea(ByVal gr As Graphics, ByVal pts As Point(), ByRef _area As Decimal, ByRef _formula As String, ByVal title As String)
        ' The enlarged array is a new local copy, and its extra element repeats P1, so the last
        ' term joins Pn back to P1.
        ReDim Preserve pts(0 To pts.Length)
        pts(pts.Length - 1) = pts(0)
        _formula = title & Environment.NewLine & Environment.NewLine & "Area = "
        Dim txt As String = "Area = "
        Dim f As Decimal = 0
        For i As Integer = 0 To pts.Length - 2
            f = f + CDec(((pts(i + 1).X - pts(i).X) * (pts(i + 1).Y + pts(i).Y)) / 2)
            _formula = _formula & "(P" & (i + 2).ToString() & ".X - P" & (i + 1).ToString() & ".X) * (P" & (i + 2).ToString() & ".Y + P" & (i + 1).ToString() & ".Y) / 2" & Environment.NewLine & " + "
            txt = txt & "(" & pts(i + 1).X & " - " & pts(i).X & ") * (" & pts(i + 1).Y & " + " & pts(i).Y & ") / 2" & Environment.NewLine & " + "
        Next
        ' Abs removes the winding sign: the square (0,0),(10,0),(10,10),(0,10) sums to -100, which
        ' gives 100 pixels².
        _area = Math.Abs(unitConverter.pixelsSquaredToCMSquared(gr, f))
        _formula = _formula.Remove(_formula.Length - 3, 3)
        txt = txt.Remove(txt.Length - 3, 3)
        _formula = _formula & Environment.NewLine & txt & Environment.NewLine & Environment.NewLine
        _formula = _formula & "Area = " & Math.Abs(f) & " pixels² = " & _area.ToString("#0.00") & "cm²"
    End Sub
End Class
