Public Class SaveOption

    ''' <summary>
    ''' The callers save only when Form1.saveoptionvalue is 1 after the dialog closes. It starts at
    ''' 0 on every showing, so closing the window any other way counts as Cancel.
    ''' </summary>
    Private Sub SaveOption_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Form1.saveoptionvalue = 0
        End If
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Form1.saveoptionvalue = 1
        Me.Close()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Form1.saveoptionvalue = 0
        Me.Close()
    End Sub

End Class
