''' <summary>
''' A text box that accepts only digits. OnKeyDown judges each key by its code and stores the answer
''' in NotAllowed, which the OnKeyPress that follows uses to suppress the character. Ctrl+C and
''' Ctrl+V pass, and OnValidating clears the box and keeps focus if the text holds anything but
''' digits. Enter moves on like Tab, focus shows in the back colour, and disabling lays a
''' TransparentPanel over the box.
''' </summary>
Public Class TextBoxOnlyNumeric : Inherits System.Windows.Forms.TextBox

    Private NotAllowed As Boolean = False : Private enable As Boolean = True

    Property Enabled As Boolean
        Get
            Return enable
        End Get
        Set(value As Boolean)
            enable = value
            Me.TabStop = value
            If Not value Then
                Me.BringToFront()
                Dim trPan As New TransparentPanel
                trPan.Dock = DockStyle.Fill
                Me.Controls.Add(trPan)
                trPan.BringToFront()
                Me.BringToFront()
                Me.BackColor = SystemColors.Control
            Else
                ' Children are disposed from the last index down, since disposing one removes it
                ' from Controls.
                For i As Integer = Me.Controls.Count - 1 To 0 Step -1
                    Me.Controls(i).Dispose()
                Next
                Me.Controls.Clear()
                Me.BackColor = SystemColors.Window
            End If
        End Set
    End Property

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If NotAllowed Then e.Handled = True
        MyBase.OnKeyPress(e)
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        NotAllowed = False
        ' Shift with a top-row digit keeps its digit key code, and pasted text isn't seen here at
        ' all, so such input is caught only by OnValidating.
        If e.Control And (e.KeyCode = Keys.C Or e.KeyCode = Keys.V) Then
            NotAllowed = False
        ElseIf e.KeyCode < Keys.D0 OrElse e.KeyCode > Keys.D9 Then
            If e.KeyCode < Keys.NumPad0 OrElse e.KeyCode > Keys.NumPad9 Then
                If e.KeyCode <> Keys.Back Then NotAllowed = True
            End If
        End If
        MyBase.OnKeyDown(e)
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
        If enable Then Me.BackColor = Color.White
        MyBase.OnLeave(e)
    End Sub

    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        If enable Then Me.BackColor = Color.LightBlue
        MyBase.OnEnter(e)
    End Sub

    Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            If Not Me.Multiline Then SendKeys.Send("{TAB}")
        Else
            MyBase.OnKeyUp(e)
        End If
    End Sub

    ''' <summary>
    ''' Empty text passes, while a minus or comma counts as invalid here.
    ''' </summary>
    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        Dim containsChar As Boolean = False
        With Me.Text
            For lTempIndex As Integer = 0 To .Length - 1
                If Not IsNumeric(.Chars(lTempIndex)) Then
                    containsChar = True
                End If
            Next
        End With
        If containsChar Then
            Me.Text = ""
            e.Cancel = True
        Else
            MyBase.OnValidating(e)
        End If
    End Sub

End Class
