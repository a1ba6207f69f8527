Imports System.Reflection
Imports System.Threading
Imports Xunit.Runners

''' <summary>
''' The in-process test runner that every VB part's Tests.exe starts with. Start it as the revision
''' menu started the parts: mono Tests.exe Maths Revision V1.0. It prints "N passed, N failed" and
''' exits non-zero when a test fails or none ran.
''' </summary>
Module Runner

    Function Main() As Integer
        Dim passed, failed As Integer
        Dim finished As New ManualResetEvent(False)
        Using tests = AssemblyRunner.WithoutAppDomain(Assembly.GetExecutingAssembly().Location)
            tests.OnTestPassed = Sub(info) Interlocked.Increment(passed)
            tests.OnTestFailed = Sub(info)
                                     Interlocked.Increment(failed)
                                     Console.WriteLine("FAIL {0}: {1}{2}{3}", info.TestDisplayName, info.ExceptionMessage, Environment.NewLine, info.ExceptionStackTrace)
                                 End Sub
            tests.OnExecutionComplete = Sub(info) finished.Set()
            tests.Start(parallel:=False)
            finished.WaitOne()
            While tests.Status <> AssemblyRunnerStatus.Idle
                Thread.Sleep(50)
            End While
        End Using
        Console.WriteLine("{0} passed, {1} failed", passed, failed)
        Return If(failed = 0 AndAlso passed > 0, 0, 1)
    End Function

End Module

''' <summary>
''' What a pupil does to a window: show it, click, type, and answer the dialogs it opens.
''' </summary>
Module Pupil

    ''' <summary>Shows the form as the menu-started program would and lets it settle.</summary>
    Function Open(Of T As Form)(form As T) As T
        ' The real pointer waits in the screen's corner, so the display's own mouse moves play no part.
        Cursor.Position = Point.Empty
        form.Show()
        Settle()
        Return form
    End Function

    Sub Settle()
        For i = 1 To 5
            Application.DoEvents()
        Next
    End Sub

    Sub Click(button As Button)
        button.PerformClick()
        Settle()
    End Sub

    ''' <summary>Raises a control's event through its protected On... method, as a key or the mouse would: Raise(box, "KeyDown", New KeyEventArgs(Keys.Enter)).</summary>
    Sub Raise(control As Control, eventName As String, e As EventArgs)
        control.GetType().GetMethod("On" & eventName, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
        Settle()
    End Sub

    ''' <summary>A click at (x, y) on the control: mouse down, up, click.</summary>
    Sub ClickAt(control As Control, x As Integer, y As Integer, Optional button As MouseButtons = MouseButtons.Left)
        Dim e As New MouseEventArgs(button, 1, x, y, 0)
        Raise(control, "MouseDown", e)
        Raise(control, "MouseUp", e)
        Raise(control, "Click", e)
        Raise(control, "MouseClick", e)
    End Sub

    ''' <summary>What the control's Paint draws, on a white sheet of its client size.</summary>
    Function Painted(control As Control) As Bitmap
        Dim sheet As New Bitmap(control.ClientSize.Width, control.ClientSize.Height)
        Using g = Graphics.FromImage(sheet)
            g.Clear(Color.White)
            Raise(control, "Paint", New PaintEventArgs(g, New Rectangle(Point.Empty, sheet.Size)))
        End Using
        Return sheet
    End Function

    ''' <summary>Types each character: KeyPress, and the character goes into the box unless a handler stops it.</summary>
    Sub Type(box As TextBoxBase, text As String)
        For Each c In text
            Dim e As New KeyPressEventArgs(c)
            Raise(box, "KeyPress", e)
            If Not e.Handled Then box.SelectedText = c
        Next
    End Sub

    ''' <summary>
    ''' Runs the action and returns the text of each message box it shows (closing them), typing
    ''' reply into each input box it shows and pressing OK.
    ''' </summary>
    Function Dialogs(action As Action, Optional reply As String = "") As List(Of String)
        Dim seen As New List(Of String)
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                       If Not f.Modal Then Continue For
                                       Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       If text IsNot Nothing Then
                                           seen.Add(CStr(text.GetValue(f)))
                                           f.DialogResult = DialogResult.OK
                                       Else
                                           Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                                           If box Is Nothing Then Continue For
                                           box.Text = reply
                                           seen.Add(reply)
                                           f.DialogResult = DialogResult.OK
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
            Settle()
        Finally
            timer.Stop()
        End Try
        Return seen
    End Function

End Module

''' <summary>A Random that gives back the listed numbers in turn, so a form draws known values.</summary>
Class Scripted
    Inherits Random
    Private ReadOnly values As Queue(Of Integer)
    Sub New(ParamArray values As Integer())
        Me.values = New Queue(Of Integer)(values)
    End Sub
    Public Overrides Function [Next](minValue As Integer, maxValue As Integer) As Integer
        Return values.Dequeue()
    End Function
End Class
