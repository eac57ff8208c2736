Partial Public NotInheritable Class SplashScreenForm

    '**************************************************************
    ' Type - Class SplashScreenForm
    '
    ' Purpose - Shows the splash image with version information
    '**************************************************************

    Private Sub SplashScreenForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Set this form fully opaque
        Me.Opacity = 100

        ' Set up the version
        Me.Version.Text = System.String.Format(Me.Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

    End Sub


    'We need this deledate because the splash form runs on an
    'independent thread
    Protected Delegate Sub SetWindowOpacityDelegate(ByVal opacity As Double)

    'If the form is too transparent, then Windows function are a little 
    'unstable.
    '
    'So, if we want to make it less transparent, we need to marshal
    'the opacity change back to the main form.
    Protected Sub SetWindowOpacity(ByVal opacity As Double)

        ' When called from another thread, Invoke reruns this same method on the form's thread and
        ' waits for it to finish.
        If Me.InvokeRequired = True Then
            'Set the opacity back on the main thread
            Dim D As New SetWindowOpacityDelegate(AddressOf SetWindowOpacity)
            Dim args() As Object = {opacity}
            Me.Invoke(D, args)
        Else
            'We're on the main thread. Set the opacity
            If opacity >= 0.0 And opacity <= 1.0 Then
                ' Values outside 0.0 to 1.0 are clamped, so -0.2 gives 0.0 and 1.5 gives 1.0.
                Me.Opacity = opacity
            ElseIf opacity < 0.0 Then
                Me.Opacity = 0.0
            Else
                ' NaN fails both comparisons above and ends up here as fully opaque.
                Me.Opacity = 1.0
            End If

        End If
    End Sub


End Class
