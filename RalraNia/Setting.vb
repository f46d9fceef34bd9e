''' <summary>
''' Copies the saved settings into the controls each time the dialog becomes visible, and writes
''' them back with a save only when ButtonX1 is clicked. Closing the dialog any other way leaves
''' My.Settings unchanged, and the next showing reloads them, so any edits that were not saved are
''' dropped.
''' </summary>
Public Class Setting

    ''' <summary>
    ''' Shows the saved settings each time the dialog opens. dnscheck 1 means the DNS server typed
    ''' here is used.
    ''' </summary>
    Private Sub Setting_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            CheckBoxX1.Checked = (My.Settings.dnscheck = 1)
            TextBoxX1.Text = My.Settings.dnsname
            ' NumericUpDown throws ArgumentOutOfRangeException when a stored value lies outside
            ' the control's Minimum..Maximum, so a setting out of that range makes the dialog fail
            ' here.
            NumericUpDown1.Value = My.Settings.timeout
            NumericUpDown2.Value = My.Settings.retrynumber
            NumericUpDown3.Value = My.Settings.backthread
            ComboBox1.Text = My.Settings.mailservernotfound
            CheckBoxX2.Checked = My.Settings.reverification
            CheckBoxX3.Checked = My.Settings.serverurl
        End If
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        My.Settings.dnscheck = IIf(CheckBoxX1.Checked, 1, 0)
        My.Settings.dnsname = TextBoxX1.Text
        My.Settings.timeout = NumericUpDown1.Value.ToString
        My.Settings.retrynumber = NumericUpDown2.Value
        My.Settings.backthread = NumericUpDown3.Value.ToString
        My.Settings.mailservernotfound = ComboBox1.Text
        My.Settings.reverification = CheckBoxX2.Checked
        My.Settings.serverurl = CheckBoxX3.Checked
        ' Without Save the changes last only until the program exits.
        My.Settings.Save()
        Me.Close()
    End Sub

End Class
