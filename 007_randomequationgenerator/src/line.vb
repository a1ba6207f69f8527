''' <summary>
''' Holds a list of parts and the operators between them, and renders them as one equation string.
''' </summary>
Public Class line
    Public parts As New List(Of part)
    Public mathOperator As New List(Of String)
    Public Overrides Function ToString() As String
        'used for testing purposes
        If parts.Count = 3 Then
            ' With three parts, parts 0 and 1 are joined by the first operator and set equal to
            ' part 2.
            Return parts(0).ToString & " " & mathOperator(0) & " " & parts(1).ToString & " = " & parts(2).ToString
        Else 'if parts.count = 2
            Return parts(0).ToString & " = " & parts(1).ToString
        End If
    End Function
End Class
