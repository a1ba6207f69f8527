''' <summary>
''' Shows one of four transformation panels at a time from a single menu handler, and ends the
''' application at load unless it was started with a specific argument string. On load, tooltips are
''' attached and a simulated click on the Rotation item selects the first panel. Each panel must be
''' named after its menu text, without ampersands, plus "1".
''' </summary>
Public Class Form1

  Private Sub RotationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotationToolStripMenuItem.Click, ReflectionToolStripMenuItem.Click, EnlargementToolStripMenuItem.Click, TranslationToolStripMenuItem.Click

    Dim CurrentItem = DirectCast(sender, ToolStripMenuItem)
    ' Clearing every item first leaves only the clicked one checked.
    For Each Item As ToolStripMenuItem In TypeToolStripMenuItem.DropDownItems
      Item.Checked = False
    Next
    CurrentItem.Checked = True
    ' For example, "&Rotation" becomes "Rotation1"; a missing panel name makes this call throw.
    DirectCast(Controls(CurrentItem.Text.Replace("&", "") & "1"), Panel).BringToFront()
    Me.Text = "Transformations - " & CurrentItem.Text.Replace("&", "")

  End Sub

  Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
    Application.Exit()
  End Sub

  Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Dim Args = Environment.GetCommandLineArgs().Skip(1).ToArray
    ' Arguments are rejoined with single spaces, so the phrase passes as separate words or as one
    ' quoted argument. Anything else ends the process at once.
    If Args.Length = 0 OrElse Not Join(Args, " ") = "Maths Revision V1.0" Then End

    ToolTip1.SetToolTip(Rotation1, "Click on the grid when the" & Environment.NewLine & "mousepointer changes to a hand icon.")
    ToolTip1.SetToolTip(Reflection1, "Click on the grid when the" & Environment.NewLine & "mousepointer changes to a hand icon.")
    ToolTip1.SetToolTip(Enlargement1, "Click on the grid when the" & Environment.NewLine & "mousepointer changes to a hand icon.")
    ToolTip1.SetToolTip(Translation1, "Click on the grid when the" & Environment.NewLine & "mousepointer changes to a hand icon.")

    ' PerformClick runs the shared handler, so Rotation starts checked and in front, with the
    ' matching title.
    RotationToolStripMenuItem.PerformClick()

  End Sub

End Class
