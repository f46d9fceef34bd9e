Public Class Diagnostic

    ' The start-up check runs on the UI thread right after Show, so the text is painted at once.
    Private Sub Diagnostic_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Me.Refresh()
        End If
    End Sub

End Class
