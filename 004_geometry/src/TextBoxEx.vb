' A TextBox that accepts only numeric text, optionally with a leading minus, and can move focus to
' the next control when Enter is pressed. OnKeyPress filters each typed character by blanking it,
' then OnTextChanged checks the whole text and restores the last accepted value when the check
' fails.
Imports System.Windows.Forms
Public Class TextBoxEx
    Inherits TextBox

    Private _allowNegative As Boolean
    Private _enterTabbing As Boolean
    ''' <summary>
    ''' Last text that passed validation, used as the restore target.
    ''' </summary>
    Private _previousText As String = ""
    Public Property allowNegative As Boolean
        Get
            Return _allowNegative
        End Get
        Set(value As Boolean)
            _allowNegative = value
        End Set
    End Property
    Public Property enterTabbing As Boolean
        Get
            Return _enterTabbing
        End Get
        Set(value As Boolean)
            _enterTabbing = value
        End Set
    End Property

    Private ReadOnly Property previousText As String
        Get
            Return _previousText
        End Get
    End Property

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        MyBase.OnKeyPress(e)
        ' And binds tighter than Or, so this fires on Enter when enterTabbing is set and the caret
        ' is at the end or all text is selected.
        If enterTabbing = True And Asc(e.KeyChar) = Keys.Enter And SelectionStart = Text.Length Or enterTabbing = True And Asc(e.KeyChar) = Keys.Enter And SelectionLength = Text.Length Then
            Parent.SelectNextControl(Me, True, True, False, True) 'perform tabbing method
            Exit Sub
        End If

        If allowNegative = True Then
            If Not IsNumeric(e.KeyChar) Then
                ' A non-digit is blanked unless it is '.', '-' or Backspace; a second '.' and a
                ' '-' past position 0 are also blanked.
                If e.KeyChar <> "." And e.KeyChar <> "-" And Asc(e.KeyChar) <> Keys.Back Or Text.Contains(".") = True And Asc(e.KeyChar) <> Keys.Back Or e.KeyChar <> "." And Asc(e.KeyChar) <> Keys.Back And SelectionStart > 0 And e.KeyChar = "-" Then
                    e.KeyChar = ""
                End If
            End If
        Else
            If Not IsNumeric(e.KeyChar) Then
                If e.KeyChar <> "." And Asc(e.KeyChar) <> Keys.Back Or Text.Contains(".") = True And Asc(e.KeyChar) <> Keys.Back Then
                    e.KeyChar = ""
                End If
            End If
        End If
    End Sub
    Protected Overrides Sub OnTextChanged(e As EventArgs)
        MyBase.OnTextChanged(e)
        If allowNegative = True Then
            ' Partial entries such as "-" or "-." are kept so typing can continue; "-3a" fails and
            ' reverts to "-3".
            If Me.Text = "." Or Me.Text = "-" Or Me.Text = "-." Or Me.Text = "" Or IsNumeric(Me.Text) Then
                _previousText = Me.Text
            Else
                Me.Text = previousText
            End If
            ' The caret is moved to the end after every change, including a restore.
            Me.SelectionStart = Me.Text.Length
        Else
            If Me.Text = "." Or Me.Text = "" Or IsNumeric(Me.Text) Then
                _previousText = Me.Text
            Else
                Me.Text = previousText
            End If
            Me.SelectionStart = Me.Text.Length
        End If
    End Sub
End Class
