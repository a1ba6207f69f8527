' Evaluates arithmetic typed in TextBox1 or rewrites a decimal in scientific notation, writing the
' result to TextBox2. Button1 sends the expression to the Jet text provider as a SELECT. Button2
' parses a Decimal for getScientificNotation. Loading ends the program unless one exact argument
' string was passed.
Imports System.Data.OleDb

Public Class Form1
    ''' <summary>
    ''' The Jet text driver over the application folder lets a bare SELECT evaluate an expression.
    ''' Button1 opens and closes the connection on each click.
    ''' </summary>
    Private connection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & ";Extended Properties=""text;HDR=Yes;FMT=Delimited(,)"";Persist Security Info=False")

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim allowedChars = "0123456789.eE+-*/^() "
        ' Any character outside this set rejects the input before a query runs.
        If TextBox1.Text.Any(Function(ch) Not allowedChars.Contains(ch)) Then
            TextBox2.Text = "Invalid input."
            Return
        End If

        connection.Open()
        Dim sqlString = "SELECT " & TextBox1.Text
        Dim command As New OleDbCommand(sqlString, connection)

        Try
            TextBox2.Text = command.ExecuteScalar().ToString
        Catch ex As OleDbException
            TextBox2.Text = "Invalid input."
        End Try

        connection.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim inputValue As Decimal

        If Decimal.TryParse(TextBox1.Text, inputValue) Then
            TextBox2.Text = getScientificNotation(inputValue)
        Else
            TextBox2.Text = "Invalid input."
        End If
    End Sub

    Private Function getScientificNotation(ByVal srcValue As Decimal) As String
        Dim powerOf10 = 1

        ' Zero would never reach ten below, and a negative value only grows more negative.
        If srcValue = 0 Then Return "0 * 10^0"
        If srcValue < 0 Then Return "-" & getScientificNotation(-srcValue)

        If srcValue >= 1 Then
            ' For 1234 this divides three times, to 1.234 with powerOf10 at 4, giving exponent 3.
            While srcValue / 10 >= 1
                srcValue /= 10
                powerOf10 += 1
            End While

            Dim displayValue = srcValue.ToString.TrimEnd("0"c, "."c)
            Dim displayPower = (powerOf10 - 1).ToString

            Return displayValue & " * 10^" & displayPower
        Else
            While srcValue * 10 <= 10
                srcValue *= 10
                powerOf10 += 1
            End While

            Dim displayValue = srcValue.ToString.TrimEnd("0"c, "."c)
            Dim displayPower As String

            If srcValue <> 10 Then
                displayPower = (-(powerOf10 - 1)).ToString
            Else
                displayPower = (-(powerOf10 - 2)).ToString
            End If

            Return displayValue & " * 10^" & displayPower
        End If
    End Function

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Dim args = Environment.GetCommandLineArgs.Skip(1).ToArray
        Dim joinedArgs = String.Join(" ", args)
        ' End stops the application unless the space-joined arguments match exactly.
        If args.Length = 0 Then End
        If joinedArgs <> "Maths Revision V1.0" Then End
    End Sub

    Private Sub Form1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Draws a light grid every 25 pixels across the form's full size.
        For x = 0 To Width Step 25
            e.Graphics.DrawLine(Pens.LightGray, x, 0, x, Height)
        Next

        For y = 0 To Height Step 25
            e.Graphics.DrawLine(Pens.LightGray, 0, y, Width, y)
        Next
    End Sub
End Class
