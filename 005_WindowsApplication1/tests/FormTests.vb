Imports WindowsApplication1

Public Class FormTests

    ''' <summary>
    ''' Each value is typed and then followed by Enter. A value that is not a number is not added,
    ''' as "abc" shows below.
    ''' </summary>
    Private Function Enter(form As Form1, ParamArray values As String()) As Form1
        For Each value In values
            Pupil.Type(form.TextBox1, value)
            Pupil.Raise(form.TextBox1, "KeyDown", New KeyEventArgs(Keys.Enter))
        Next
        Return form
    End Function

    <Fact>
    Public Sub EnterAddsNumbersAndMeanMedianModeShowTheirMessages()
        Using form = Enter(Pupil.Open(New Form1), "4", "1", "2", "2", "abc")
            Assert.Equal({"4", "1", "2", "2"}, form.ListBox1.Items.Cast(Of String))
            ' The mean is (4 + 1 + 2 + 2) / 4 = 2.25.
            Assert.Equal({"2.25"}, Pupil.Dialogs(Sub() Pupil.Click(form.Button1)))
            ' The sorted values are 1, 2, 2, 4, so the median is (2 + 2) / 2 = 2.
            Assert.Equal({"2"}, Pupil.Dialogs(Sub() Pupil.Click(form.Button2)))
            ' A single mode has no heading line, so the message starts with a bare line break.
            Assert.Equal({Environment.NewLine & "2"}, Pupil.Dialogs(Sub() Pupil.Click(form.Button3)))
        End Using
    End Sub

    <Fact>
    Public Sub MeanMedianAndModeOfAnEmptyListShowNoMessage()
        Using form = Pupil.Open(New Form1)
            For Each button In {form.Button1, form.Button2, form.Button3}
                ' With no numbers, none of the three buttons shows any message.
                Assert.Empty(Pupil.Dialogs(Sub() Pupil.Click(button)))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickRemovesTheNumberUnderTheMouse()
        Using form = Enter(Pupil.Open(New Form1), "7", "8", "9")
            Dim second = form.ListBox1.GetItemRectangle(1)
            ' The double-click lands 2 pixels inside the second item's rectangle, so the item
            ' under the pointer, "8", is removed.
            Pupil.Raise(form.ListBox1, "MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, second.X + 2, second.Y + 2, 0))
            Assert.Equal({"7", "9"}, form.ListBox1.Items.Cast(Of String))
        End Using
    End Sub

    <Fact>
    Public Sub MedianOfAnEvenCountAndModeHeadingsForTiedValues()
        Using form = Enter(Pupil.Open(New Form1), "10", "9", "1", "1", "9")
            ' Both 1 and 9 appear twice, so the message is headed BiModal.
            Assert.Equal({"BiModal" & Environment.NewLine & "1, 9"}, Pupil.Dialogs(Sub() Pupil.Click(form.Button3)))
            Enter(form, "10")
            ' The sorted values are 1, 1, 9, 9, 10, 10, so the median is (9 + 9) / 2 = 9.
            Assert.Equal({"9"}, Pupil.Dialogs(Sub() Pupil.Click(form.Button2)))
            ' Three values tie at two each, and they are listed in ascending order.
            Assert.Equal({"MultiModal" & Environment.NewLine & "1, 9, 10"}, Pupil.Dialogs(Sub() Pupil.Click(form.Button3)))
        End Using
    End Sub

End Class
