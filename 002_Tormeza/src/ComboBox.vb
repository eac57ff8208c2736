' A combo box where releasing Enter sends Tab to move focus on, without raising KeyUp. Other keys
' act normally.
Imports System.Windows
Public Class ComboBox
    Inherits System.Windows.Forms.ComboBox
    Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)
        If (e.KeyCode = System.Windows.Forms.Keys.Enter) Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        Else
            MyBase.OnKeyUp(e)
        End If
    End Sub
End Class
