Public Class SavedList

    ''' <summary>
    ''' checksave writes each result list to the program folder's Saved folder as name.hsh (the
    ''' addresses) with namevalue.txt (their values).
    ''' </summary>
    Private Function savedfolder() As String
        Return System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Saved")
    End Function

    Private Sub SavedList_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ListBox1.Items.Clear()
            If System.IO.Directory.Exists(savedfolder) Then
                For Each hshfile As String In System.IO.Directory.GetFiles(savedfolder, "*.hsh")
                    ListBox1.Items.Add(System.IO.Path.GetFileNameWithoutExtension(hshfile))
                Next
            End If
        End If
    End Sub

    ' The opened list replaces the rows in Form1's list.
    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        If ListBox1.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Dim name As String = ListBox1.SelectedItem.ToString
        Form1.newdeleteall()
        Form1.loadsavedlist(System.IO.Path.Combine(savedfolder, name & ".hsh"), System.IO.Path.Combine(savedfolder, name & "value.txt"))
        Me.Close()
    End Sub

End Class
