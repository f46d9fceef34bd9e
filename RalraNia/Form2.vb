Public Class Form2

    ' Update checks run on the UI thread right after Show, so the text is painted at once.
    Private Sub Form2_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Me.Refresh()
        End If
    End Sub

End Class
