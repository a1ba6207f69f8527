Imports System.Globalization
Imports System.Text.RegularExpressions

' A stand-in for System.Data.OleDb.OleDbCommand with the Jet OLE DB text driver: Jet can't be had
' here and Mono's System.Data does not implement OLE DB. Only what 009's Form1 calls:
' ExecuteScalar of "SELECT <expression>", evaluated as Jet does: numbers (also in E notation), + -
' * /, ^ as power, brackets and unary minus, ^ before unary minus before * / before + -, each
' from the left. What it can't evaluate, a number too large for a Double and a result that is not
' a finite number raise OleDbException.
Namespace System.Data.OleDb

    Public Class OleDbCommand

        Private ReadOnly sql As String
        Private pos As Integer

        Public Sub New(cmdText As String, connection As OleDbConnection)
            sql = cmdText
        End Sub

        Public Function ExecuteScalar() As Object
            pos = 0
            If Not Accept("SELECT") Then Throw New OleDbException("Invalid SQL statement; expected SELECT.")
            Dim value = Sum()
            SkipSpaces()
            If pos < sql.Length Then Throw New OleDbException("Syntax error in query expression at '" & sql.Substring(pos) & "'.")
            If Double.IsNaN(value) OrElse Double.IsInfinity(value) Then Throw New OleDbException("Overflow")
            Return value
        End Function

        Private Function Sum() As Double
            Dim value = Product()
            Do
                If Accept("+") Then
                    value += Product()
                ElseIf Accept("-") Then
                    value -= Product()
                Else
                    Return value
                End If
            Loop
        End Function

        Private Function Product() As Double
            Dim value = Signed()
            Do
                If Accept("*") Then
                    value *= Signed()
                ElseIf Accept("/") Then
                    Dim divisor = Signed()
                    If divisor = 0 Then Throw New OleDbException("Division by zero")
                    value /= divisor
                Else
                    Return value
                End If
            Loop
        End Function

        Private Function Signed() As Double
            If Accept("-") Then Return -Signed()
            If Accept("+") Then Return Signed()
            Return Power()
        End Function

        Private Function Power() As Double
            Dim value = Primary()
            While Accept("^")
                value = Math.Pow(value, If(Accept("-"), -Primary(), Primary()))
            End While
            Return value
        End Function

        Private Function Primary() As Double
            If Accept("(") Then
                Dim value = Sum()
                If Not Accept(")") Then Throw New OleDbException("Missing ) in query expression.")
                Return value
            End If
            SkipSpaces()
            Dim number = New Regex("\G(\d+\.?\d*|\.\d+)([eE][+-]?\d+)?").Match(sql, pos)
            If Not number.Success Then Throw New OleDbException("Syntax error (missing operand) in query expression.")
            pos += number.Length
            Dim parsed As Double
            If Not Double.TryParse(number.Value, NumberStyles.Float, CultureInfo.InvariantCulture, parsed) Then Throw New OleDbException("Overflow")
            Return parsed
        End Function

        ' Skips spaces and takes the word or sign if it comes next.
        Private Function Accept(word As String) As Boolean
            SkipSpaces()
            If String.Compare(sql, pos, word, 0, word.Length, StringComparison.OrdinalIgnoreCase) <> 0 Then Return False
            pos += word.Length
            Return True
        End Function

        Private Sub SkipSpaces()
            While pos < sql.Length AndAlso Char.IsWhiteSpace(sql(pos))
                pos += 1
            End While
        End Sub

    End Class

End Namespace
