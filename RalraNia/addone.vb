Public Class addone

    ''' <summary>
    ''' Adds the typed address to the list as one row with its domain and name columns.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        If Trim(TextBoxX1.Text) = String.Empty Then
            MsgBox("Please type an e-mail address")
            Exit Sub
        End If
        Form1.ListView1.addall(TextBoxX1.Text)
        TextBoxX1.Text = String.Empty
        Me.Close()
    End Sub

End Class
