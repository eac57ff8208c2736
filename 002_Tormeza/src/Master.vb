' Delegates to PenDrive.ChechkPenDrive; the Integer result is always zero.
Option Strict On
Option Explicit On


Public Class Master

    Public Shared Function CheckPenDrive() As Integer

        PenDrive.ChechkPenDrive()
        Return Nothing

    End Function

End Class
