''' <summary>
''' A RichTextBox whose background is transparent, so the grid the form draws in its Paint shows
''' through behind the working.
''' SelectionCharOffset and SelectedText here stand in for RichTextBox's own: Mono's RichTextBox
''' keeps no character offset (its SelectionCharOffset setter does nothing), so this box keeps the
''' offset of each character, hides the raised or lowered characters on the baseline and draws them
''' at their offset after the box has painted.
''' </summary>
Public Class TransparentRichTextBox
    Inherits RichTextBox

    ' The offset in pixels (up is positive) of each character of Text, and the one text put in at
    ' the caret gets.
    Private ReadOnly offsets As New List(Of Integer)
    Private caretOffset As Integer

    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        BackColor = Color.Transparent
    End Sub

    Public Overrides Property Text As String
        Get
            Return MyBase.Text
        End Get
        Set(value As String)
            offsets.Clear()
            MyBase.Text = value
        End Set
    End Property

    Protected Overrides Sub OnTextChanged(e As EventArgs)
        If offsets.Count <> TextLength Then
            offsets.Clear()
            offsets.AddRange(Enumerable.Repeat(0, TextLength))
        End If
        MyBase.OnTextChanged(e)
    End Sub

    Public Shadows Property SelectionCharOffset As Integer
        Get
            Return If(SelectionLength > 0, offsets(SelectionStart), caretOffset)
        End Get
        Set(value As Integer)
            caretOffset = value
            For i = SelectionStart To SelectionStart + SelectionLength - 1
                offsets(i) = value
            Next
            Invalidate()
        End Set
    End Property

    Public Shadows Property SelectedText As String
        Get
            Return MyBase.SelectedText
        End Get
        Set(value As String)
            offsets.RemoveRange(SelectionStart, SelectionLength)
            offsets.InsertRange(SelectionStart, Enumerable.Repeat(caretOffset, value.Length))
            Dim start = SelectionStart
            MyBase.SelectedText = value
            If caretOffset = 0 Then Return
            Dim caret = SelectionStart
            Me.Select(start, value.Length)
            SelectionColor = Color.Transparent
            Me.Select(caret, 0)
        End Set
    End Property

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        Const WM_PAINT = &HF
        If m.Msg <> WM_PAINT Then Return
        Using g = CreateGraphics()
            For i = 0 To offsets.Count - 1
                If offsets(i) <> 0 Then
                    Dim p = GetPositionFromCharIndex(i)
                    TextRenderer.DrawText(g, Text(i), Font, New Point(p.X, p.Y - offsets(i)), ForeColor, TextFormatFlags.NoPadding)
                End If
            Next
        End Using
    End Sub
End Class
