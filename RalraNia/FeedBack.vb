''' <summary>
''' A feedback form that takes the user through up to two yes/no questions, tracked by the phase
''' field, and then sends or shows feedback. Each answer checkbox handler branches on phase and
''' advances it, hiding the answer boxes and revealing ButtonX1, TextBoxX1 and related controls. The
''' No handler sets ButtonX1's caption, and the button's click handler picks its action from that
''' caption. Each path that finishes sets the feedbackviewed setting, saves settings and closes the
''' form.
''' </summary>
Public Class FeedBack
    ''' <summary>
    ''' Starts at 1, and the answer handlers move it to 2 and then 3. At 3 neither handler has a
    ''' matching case, so later checkbox changes do nothing.
    ''' </summary>
    Dim phase As Integer = 1

    Dim isv As New Mibera.Bal.Bal

    Dim phaseyes1 As Boolean

    Dim phaseyes2 As Boolean

    ''' <summary>
    ''' Yes answer. In phase 1 it clears both boxes so the same pair can be reused for the second
    ''' question. In phase 2 it hides them and shows ButtonX1.
    ''' </summary>
    Private Sub CheckBoxX1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxX1.CheckedChanged
        Select Case (phase)
            Case 1
                phaseyes1 = True
                LabelX1.Text = "Could you please verify your response ?"
                CheckBoxX1.Checked = False
                CheckBoxX2.Checked = False
                phase = 2
            Case 2
                phaseyes2 = True
                LabelX1.Text = "Could you please verify your response ?"
                CheckBoxX1.Visible = False
                CheckBoxX2.Visible = False
                ButtonX1.Visible = True
                phase = 3
        End Select
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' The caption must match exactly, including the trailing space of the skip caption. Any
        ' caption that matches no case does nothing.
        Select Case (ButtonX1.Text)
            Case "VIEW INSURANCE"
                If TextBoxX1.Text = "" Then
                    MsgBox("Please fill the information required")
                    Exit Sub
                Else
                    ' When CheckBoxX3 is ticked, GroupPanel2 is shown instead, and the form stays
                    ' open with the setting unchanged.
                    If CheckBoxX3.Checked = True Then
                        GroupPanel2.Visible = True
                        Exit Sub
                    Else
                        Process.Start("IExplore.exe", TextBoxX1.Text)
                        My.Settings.feedbackviewed = True
                        My.Settings.Save()
                        Me.Close()
                    End If
                End If
            Case "Send Complaint"
                If TextBoxX1.Text = "" Then
                    MsgBox("Please fill the information required")
                    Exit Sub
                Else
                    ' The user's text is percent-escaped so spaces, ampersands and line breaks
                    ' cannot break the mailto URI. For example, "a & b" becomes "a%20%26%20b".
                    Process.Start("mailto:feedback@mailbox.example?subject=COMPLAINT&body=Kindly state your complaint  " & Uri.EscapeDataString(TextBoxX1.Text))
                    My.Settings.feedbackviewed = True
                    My.Settings.Save()
                    Me.Close()
                End If
            Case "CONTINUE SENDING OR PROCESSING MAILS / Skip Feedback "
                Process.Start("mailto:feedback@mailbox.example?subject=FEEDBACK&body=This software is really good and well built ")
                My.Settings.feedbackviewed = True
                My.Settings.Save()
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' No answer. Phase 1 switches to the complaint path, and phase 2 switches to the
    ''' recommendation prompt with the skip caption.
    ''' </summary>
    Private Sub CheckBoxX2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxX2.CheckedChanged
        Select Case (phase)
            Case 1
                phaseyes1 = False
                LabelX1.Text = "Plz fill the blanks below"
                CheckBoxX1.Visible = False
                CheckBoxX2.Visible = False
                ButtonX1.Text = "Send Complaint"
                ButtonX1.Visible = True
                TextBoxX1.Visible = True
                CheckBoxX3.Visible = True
                CheckBoxX4.Visible = True
                LabelX2.Visible = True
                phase = 2
            Case 2
                phaseyes2 = False
                LabelX1.Text = "Do u want to recomend this application to more persons ?"
                CheckBoxX1.Visible = False
                CheckBoxX2.Visible = False
                ButtonX1.Text = "CONTINUE SENDING OR PROCESSING MAILS / Skip Feedback "
                ButtonX1.Visible = True
                TextBoxX1.Visible = True
                phase = 3
        End Select
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        ' Both fields must be filled before the address check runs.
        If TextBoxX2.Text = "" OrElse TextBoxX3.Text = "" Then
            MsgBox("Plz fill ur email address and the suggestions")
            Exit Sub
        Else
            If (isv.IsValidEmailAddress(TextBoxX3.Text) = False) Then
                MsgBox("Email address seems to be invalid..")
                Exit Sub
            Else
                ' The validated address in TextBoxX3 becomes the subject. The body joins TextBoxX2
                ' and TextBoxX1 with a CRLF, and both parts are escaped.
                Process.Start("mailto:feedback@mailbox.example?subject=" & Uri.EscapeDataString(TextBoxX3.Text) & "&body=" & Uri.EscapeDataString(TextBoxX2.Text & vbCrLf & TextBoxX1.Text))
                My.Settings.feedbackviewed = True
                My.Settings.Save()
                Me.Close()
            End If
        End If
    End Sub

End Class
