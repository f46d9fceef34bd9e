Public Class FreeVersionNotification

    ''' <summary>
    ''' Seconds the notice stays open while Timer1 runs; callers set it and enable Timer1 before
    ''' ShowDialog. Without the timer the notice stays until the user closes it.
    ''' </summary>
    Public timetoshow As Integer
    Private secondsshown As Integer

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        secondsshown = secondsshown + 1
        If secondsshown >= timetoshow Then
            Me.Close()
        End If
    End Sub

    ' Each showing counts from zero, and the timer stops when the notice closes.
    Private Sub FreeVersionNotification_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            secondsshown = 0
        Else
            Timer1.Enabled = False
        End If
    End Sub

End Class
