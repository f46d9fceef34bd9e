Public Class search

    ''' <summary>
    ''' Selects and shows the first row of Form1's list whose address contains the typed text.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        For Each item As ListViewItem In Form1.ListView1.Items
            If item.Text.Contains(TextBoxX1.Text) Then
                Form1.ListView1.SelectedItems.Clear()
                item.Selected = True
                item.EnsureVisible()
                Form1.ListView1.Focus()
                Exit Sub
            End If
        Next
        MsgBox("No address in the list contains " & Chr(34) & TextBoxX1.Text & Chr(34))
    End Sub

End Class
