''' <summary>
''' Quizzes the user on rounding a random decimal to a random number of significant figures, working
''' out the expected answer by editing the number's characters rather than by arithmetic. On load, a
''' first question is asked through Button1; askRandomQuestion fills the shared question, answer and
''' SF fields. Button2, also fired by Enter, compares the typed text with the stored answer.
''' Rounding cuts the character array at the first dropped digit and, when that digit is 5 or more,
''' passes the kept part to addOne for a decimal carry.
''' </summary>
Public Class Form1
    Dim r As New Random
    Dim strQuestion, strAnswer As String
    Dim SF As Integer
    ''' <summary>
    ''' Picked at random, these put zero to three zeros before the digits; the two empty entries
    ''' give no prefix two chances in five.
    ''' </summary>
    Dim prefixes As String() = {"", "", "0.0", "0.00", "0.000"}

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Ends the program unless the arguments after the program path, joined by spaces, equal
        ' the expected text.
        If Environment.GetCommandLineArgs.Skip(1).ToArray.Length = 0 OrElse String.Join(" ", Environment.GetCommandLineArgs.Skip(1).ToArray) <> "Maths Revision V1.0" Then
            End
        End If

        Me.AcceptButton = Me.Button2
        Button1.PerformClick()
    End Sub

    Private Sub Form1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        'Make Background Grid
        For i As Integer = 0 To Me.Width Step 25
            e.Graphics.DrawLine(Pens.LightGray, i, 0, i, Me.Height)
        Next
        For i As Integer = 0 To Me.Height Step 25
            e.Graphics.DrawLine(Pens.LightGray, 0, i, Me.Width, i)
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        askRandomQuestion()
        TextBox1.SelectAll()
        TextBox1.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The comparison is exact text, so 10.0 and 10 differ.
        MsgBox(If(TextBox1.Text = strAnswer, "Correct", "Incorrect: " & strAnswer))
    End Sub

    Private Sub askRandomQuestion()
        ' The lower bound keeps at least four digits.
        Dim i As Integer = r.Next(1000, Integer.MaxValue - 1000)
        strQuestion = prefixes(r.Next(0, 5)) & i.ToString
        SF = r.Next(2, 6)

        If strQuestion.Contains(".") = False Then
            ' The point goes after between half and all but one of the digits, so at least one
            ' digit follows it: 8 digits gives a point after 4 to 7 of them.
            strQuestion = strQuestion.Insert(r.Next(strQuestion.Length \ 2, strQuestion.Length), ".")
        End If
        Label1.Text = String.Format("Write:{0}{1}{0}to {2} Significant Figures", Environment.NewLine, strQuestion, SF)

        Dim arr() As Char = strQuestion.ToCharArray

        Dim IndexOfFirstNonzero As Integer = Array.FindIndex(arr, Function(c As Char) c <> "."c And c <> "0"c)
        Dim IndexOfDecimalPoint As Integer = Array.FindIndex(arr, Function(c As Char) c = "."c)
        ' When the point falls inside the counted span it takes a place, so one more character is
        ' kept: 12.345 to 3 figures gives NewIndex 4, and arr(4) = 4 rounds down to 12.3.
        If IndexOfDecimalPoint <= SF And IndexOfFirstNonzero = 0 Then SF += 1 'Adjust SF if PartA and PartB are 00 or 0
        Dim NewIndex As Integer = IndexOfFirstNonzero + SF

        Dim j As Integer = IndexOfFirstNonzero 'If there are decimal points before NewIndex then decrease NewIndex
        If j > 0 Then
            Do
                If arr(j) = "."c Then
                    NewIndex -= 1
                Else
                    j += 1
                End If
            Loop While j < IndexOfFirstNonzero + SF - 1
        End If

        If arr(NewIndex) = "."c Then NewIndex += 1

        'Round it
        If CInt(arr(NewIndex).ToString) >= 5 Then
            arr = arr.Take(NewIndex).ToArray
            addOne(arr)
            ' A carry out of the first digit adds a place: the point, the end and the old first figure
            ' move one right.
            If arr.Length > NewIndex Then IndexOfDecimalPoint += 1 : NewIndex += 1 : IndexOfFirstNonzero += 1
            ' A carry into a new first figure keeps one figure too many, which goes if it lies past the
            ' point: 0.0996 to 2 figures gives 0.100, then 0.10, and 99.97 to 3 gives 100.0, then 100.
            If Array.FindIndex(arr, Function(c As Char) c <> "."c And c <> "0"c) < IndexOfFirstNonzero And IndexOfDecimalPoint < NewIndex - 1 Then NewIndex -= 1 : arr = arr.Take(NewIndex).ToArray
        Else
            arr = arr.Take(NewIndex).ToArray
        End If

        ' A trailing point becomes ChrW(0), which the trim below removes.
        If arr.Last = "."c Then arr(NewIndex - 1) = String.Empty


        strAnswer = String.Join("", Array.ConvertAll(arr, Function(c As Char) c.ToString)).TrimEnd(ChrW(0), String.Empty)
        ' Whole-number answers that stop short of the point are padded: 12345.6 to 2 figures is
        ' cut to 12, and three zeros make 12000.
        strAnswer &= If(IndexOfDecimalPoint - strAnswer.Length > 0, New String("0"c, IndexOfDecimalPoint - strAnswer.Length), "")
        Clipboard.SetText(strQuestion)
    End Sub

    ''' <summary>
    ''' Adds one to the last digit, skipping the point and carrying through 9s; a carry off the
    ''' front inserts a leading 1, so 9.9 becomes 10.0.
    ''' </summary>
    Private Sub addOne(ByRef c() As Char)
        Dim n As New List(Of Char)(c)
        For i = n.Count - 1 To 0 Step -1
            If n(i) = "9"c Then
                n(i) = "0"c
                If i = 0 Then
                    n.Insert(0, "1"c)
                End If
            ElseIf n(i) = "."c Then
                Continue For
            Else
                n(i) = (CInt(n(i).ToString) + 1).ToString
                Exit For
            End If
        Next
        c = n.ToArray
    End Sub

End Class
