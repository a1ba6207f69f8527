Public Class Form1
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            Dim val As Decimal
            ' Text that fails to parse is dropped without a message, and the box is cleared either
            ' way.
            If Decimal.TryParse(TextBox1.Text, val) Then
                ListBox1.Items.Add(val.ToString())
            End If
            TextBox1.Clear()
        End If
    End Sub
    Private Sub ListBox1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseDoubleClick
        ' NoMatches comes back when the click lands below the last item.
        Dim index As Integer = ListBox1.IndexFromPoint(e.Location)
        If (index <> System.Windows.Forms.ListBox.NoMatches) Then
            ListBox1.Items.RemoveAt(index)
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (ListBox1.Items.Count = 0) Then Exit Sub
        MsgBox(ListBox1.Items.Cast(Of String).Average(Function(c) CDec(c)))
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If (ListBox1.Items.Count = 0) Then Exit Sub
        ' Sorting by CDec puts "10" after "9", which plain string order would not.
        Dim arr() As String = ListBox1.Items.Cast(Of String).OrderBy(Function(c) CDec(c)).ToArray
        ' Five items give index Floor(2.5) = 2, and four items average arr(1) and arr(2).
        If (ListBox1.Items.Count Mod 2 = 1) Then
            MsgBox(arr(Math.Floor(ListBox1.Items.Count / 2)))
        Else
            MsgBox(String.Format("{0}", ((CDec(arr(ListBox1.Items.Count \ 2 - 1)) + CDec(arr(ListBox1.Items.Count \ 2))) / 2)))
        End If
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If (ListBox1.Items.Count = 0) Then Exit Sub
        Dim arr() As String = ListBox1.Items.Cast(Of String).OrderBy(Function(c) CDec(c)).ToArray
        ' Each entry is counted by value, so {"1","2","2.0"} gives {1,2,2}.
        Dim cnt() As Integer = Array.ConvertAll(Of String, Integer)(arr, Function(s1) arr.Count(Function(s2) CDec(s2) = CDec(s1)))
        Dim Modes As New List(Of String)
        Dim str As String = ""
        For i As Integer = 0 To cnt.GetUpperBound(0)
            If (cnt(i) = cnt.Max) Then
                ' The test compares values, so "2" and "2.0" are listed only once.
                If Not (Modes.Exists(Function(m) CDec(m) = CDec(arr(i)))) Then
                    Modes.Add(arr(i))
                    str &= String.Concat(arr(i), ", ")
                End If
            End If
        Next
        ' With one mode there is no label. If every value is distinct, all of them count as modes.
        MsgBox(String.Format("{0}{1}{2}", If(Modes.Count = 1, "", If(Modes.Count = 2, "BiModal", "MultiModal")), Environment.NewLine, str.TrimEnd(","c, " "c)))
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim args() As String = (From v In Environment.GetCommandLineArgs Skip 1).ToArray
        If (args.Length = 0) OrElse (String.Join(" ", args) <> "Maths Revision V1.0") Then
            End
        End If
    End Sub
    Private Sub Form1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        For x As Integer = 0 To Me.Width Step 25
            'Draw your X coordinates - GridHeight
            e.Graphics.DrawLine(Pens.LightGray, x, 0, x, Me.Height)
        Next
        For y As Integer = 0 To Me.Height Step 25
            'Draw your Y coordinates - GridWidth
            e.Graphics.DrawLine(Pens.LightGray, 0, y, Me.Width, y)
        Next
    End Sub
End Class
