' Runs the main window's startup work, reopens recent files, loads a saved list into ListView1,
' clears the result columns, and checks for and applies updates. Timer1 fires once and shows an
' alert. On the first run it checks the connection, looks up DNS and MX servers and saves the
' outcome in settings. It then starts BackgroundWorker10 and shows Form2 modally until that
' worker's completion closes it. loadsavedlist queues one pool item per line, and every item adds
' its row on the UI thread using the shared counter openlinenum. Resets run on BackgroundWorker9
' and stop early through cancelflag. Updates flow from BackgroundWorker11 (check) through a prompt
' to BackgroundWorker12 (apply), with Form2 standing in as a busy window.
Imports DevComponents.DotNetBar
Imports System.IO
Imports System.Net
Imports System.Management
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System.Data.SqlClient
Imports System.Security.Cryptography


Partial Public Class Form1
    Inherits DevComponents.DotNetBar.Office2007RibbonForm
    ''' <summary>
    ''' Each member is a separate bit, so several states can be combined with Or and tested with
    ''' And.
    ''' </summary>
    Enum InetConnState As Integer
        modem = &H1
        lan = &H2
        proxy = &H4
        ras = &H10
        offline = &H20
        configured = &H40
    End Enum
    Private Delegate Sub UpdateProgressDelegate(ByVal Message As String)
    Private Delegate Sub importoutlookDelegate(ByVal Message As String)

#Region "importfunction"
    ''' <summary>
    ''' The button's caption holds the file path, so an empty caption means the slot is unused and
    ''' the click does nothing. Any exception thrown while opening the file becomes one generic
    ''' message.
    ''' </summary>
    Private Sub ButtonItem49_Click(sender As Object, e As EventArgs) Handles ButtonItem49.Click
        Try
            Dim path As String
            path = Me.ButtonItem49.Text
            If path <> String.Empty Then
                openmrffile(path)
            End If
        Catch
            MsgBox("Failed To open file")
        End Try

    End Sub

    ''' <summary>
    ''' Same as ButtonItem49_Click, using this button's caption as the path.
    ''' </summary>
    Private Sub ButtonItem50_Click(sender As Object, e As EventArgs) Handles ButtonItem50.Click
        Try
            Dim path As String
            path = Me.ButtonItem50.Text
            If path <> String.Empty Then
                openmrffile(path)
            End If
        Catch
            MsgBox("Failed To open file")
        End Try

    End Sub

    ''' <summary>
    ''' Same as ButtonItem49_Click, using this button's caption as the path.
    ''' </summary>
    Private Sub ButtonItem51_Click(sender As Object, e As EventArgs) Handles ButtonItem51.Click
        Try
            Dim path As String
            path = Me.ButtonItem51.Text
            If path <> String.Empty Then
                openmrffile(path)
            End If
        Catch
            MsgBox("Failed to open file")
        End Try

    End Sub

    ''' <summary>
    ''' Same as ButtonItem49_Click, using this button's caption as the path.
    ''' </summary>
    Private Sub ButtonItem52_Click(sender As Object, e As EventArgs) Handles ButtonItem52.Click
        Try
            Dim path As String
            path = Me.ButtonItem52.Text
            If path <> String.Empty Then
                openmrffile(path)
            End If
        Catch
            MsgBox("Failed to open file")
        End Try

    End Sub

    Private Sub ButtonItem12_Click(sender As Object, e As EventArgs) Handles ButtonItem12.Click
        ThemeForm.ShowDialog(Me)
    End Sub
#End Region
    Private Sub ListView1_Resize(sender As Object, e As EventArgs) Handles ListView1.Resize
        ' The browser height follows Panel1 minus a fixed 229 pixels. For example, a panel height
        ' of 600 gives a browser height of 371.
        WebBrowser1.Height = Me.Panel1.Height - 229
        Me.PanelEx1.Height = 149
    End Sub

    ''' <summary>
    ''' Checks for updates synchronously on the UI thread. Form2 is shown modelessly as a busy
    ''' window and is hidden before each message box so it does not sit over the prompt.
    ''' </summary>
    Private Sub ButtonItem53_Click(sender As Object, e As EventArgs) Handles ButtonItem53.Click
        Dim result As DialogResult
        Dim currentupdatestatus As New updateclass.update
        Form2.Show(Me)
        If currentupdatestatus.checkforupdate() = True Then
            Form2.Hide()
            Dim uptext As String = "Update Available, Latest Version: " & currentupdatestatus.progver.ToString & " Size of update: " & currentupdatestatus.updatesize.ToString
            result = MsgBox(uptext, MsgBoxStyle.YesNo)
            If result = DialogResult.Yes Then
                Form2.Show(Me)
                If currentupdatestatus.updatenow() = True Then
                    Form2.Hide()
                    result = MsgBox("Update Completed. Do you want to restart now", MsgBoxStyle.YesNo)
                    If result = DialogResult.Yes Then
                        Application.Restart()
                    End If
                Else
                    Form2.Hide()
                    MsgBox("An error has occured during the update, Manually update, by download new version from http://softwarehouse.example ")
                End If
            End If
        Else
            Form2.Hide()
            MsgBox("You are currently using the latest version")
        End If

    End Sub

    ''' <summary>
    ''' With the default "test" label, the alert keeps its designed text and a 25 timeout. Any other
    ''' text replaces the label named "labelalert" and shortens the timeout to 10.
    ''' </summary>
    Private Sub ShowLoadAlert(Optional ByVal labeltext As String = "test")

        m_AlertOnLoad = New AlertForm
        Dim r As Rectangle = Screen.GetWorkingArea(Me)
        ' Puts the alert's bottom-right corner at the bottom-right of the working area of the
        ' screen that holds this form.
        m_AlertOnLoad.Location = New System.Drawing.Point(r.Right - m_AlertOnLoad.Width, r.Bottom - m_AlertOnLoad.Height)
        m_AlertOnLoad.AutoClose = True
        m_AlertOnLoad.AutoCloseTimeOut = 25
        m_AlertOnLoad.AlertAnimation = eAlertAnimation.BottomToTop
        m_AlertOnLoad.AlertAnimationDuration = 3000
        If labeltext = "test" Then

        Else
            m_AlertOnLoad.Controls("labelalert").Text = labeltext
            m_AlertOnLoad.AutoCloseTimeOut = 10
        End If
        m_AlertOnLoad.Show(False)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Stopping the timer first makes this startup sequence run once.
        Timer1.Stop()
        Timer1.Enabled = False
        ShowLoadAlert("Test")
        ' The free-version notice appears only when the product is not the full version and this
        ' is not the first run.
        If My.Settings.Fullversion = False Then
            If My.Settings.firsttime = False Then
                FreeVersionNotification.timetoshow = 10
                FreeVersionNotification.ShowDialog(Me)
            End If
        End If
        'connection check and exit

        If My.Settings.firsttime = True Then 'load up diagnostics screen
            Diagnostic.Show()

            ' On failure the method exits before firsttime is cleared and before
            ' BackgroundWorker10 starts, so the diagnostics run again at the next start.
            If CheckInetConnection("http://www.google.com") = True Then
            Else
                MsgBox("No internet connection detected")
                Diagnostic.Close()
                Exit Sub
            End If

            Dim temptext As String
            Dim tempvalue As Integer
            ' Makes up to four attempts. A "cantfind" result retries, and any other value ends the
            ' loop. A value beginning "Serving" is replaced by a fixed label. If all four attempts
            ' return "cantfind", dnsaddr keeps that text.
            For tempvalue = 1 To 4 Step 1
                temptext = bal.getmanagedns

                dnsaddr = temptext
                If temptext = "cantfind" Then
                Else
                    If Not dnsaddr.StartsWith("Serving") Then
                        Exit For
                    Else
                        dnsaddr = "DNS Server Address"
                        Exit For
                    End If
                End If
            Next

            ' Only an empty result falls back to the loopback address.
            If dnsaddr = String.Empty Then
                dnsaddr = "127.0.0.1"
            End If

            Dim mxname As String = getmxrecord("softwarehouse.example", dnsaddr)
            ' serverurl becomes False when the MX lookup returns anything but the not-found text,
            ' and True otherwise. firsttime is cleared in both branches.
            If mxname <> "Cannot find SERVER: softwarehouse.example" Then
                My.Settings.serverurl = False
                My.Settings.firsttime = False
                My.Settings.Save()
            Else
                My.Settings.serverurl = True
                My.Settings.firsttime = False
                My.Settings.Save()
            End If

            Diagnostic.Close()

        End If


        ' ShowDialog blocks this handler until BackgroundWorker10's completion handler closes
        ' Form2.
        BackgroundWorker10.RunWorkerAsync()
        Form2.ShowDialog(Me)

    End Sub
#Region "LoadSavedFile"
    ''' <summary>
    ''' Queues one pool item per line. Each item marshals to the UI thread, and loadthreadopenfile
    ''' takes its row index from the shared openlinenum. That index advances on the UI thread after
    ''' each line, so every line is read once.
    ''' </summary>
    Public Sub loadsavedlist(ByVal loadfilename As String, ByVal loadvaluefilename As String)
        ' The two files are parallel: line n of the value file belongs to line n of the list file.
        ' The value file may be shorter than the list file.
        alllines = System.IO.File.ReadAllLines(loadfilename)
        allvaluelines = System.IO.File.ReadAllLines(loadvaluefilename)
        ' Resetting the counter before queuing makes the first pool item read row 0.
        openlinenum = 0
        For i = 0 To alllines.Length - 1
            System.Threading.ThreadPool.QueueUserWorkItem(AddressOf loadrunopenfile)
        Next i
    End Sub

    ''' <summary>
    ''' Invoke blocks the pool thread until the UI thread has added the row. Exceptions, such as a
    ''' closed form, are silently swallowed.
    ''' </summary>
    Private Sub loadrunopenfile(ByVal State As Object)
        Try
            Me.Invoke(New MethodInvoker(AddressOf loadthreadopenfile))
        Catch
        End Try

    End Sub


#Region "load open file thread"
    ''' <summary>
    ''' Builds one row with these columns: the lowercased address, the domain, the part before '@',
    ''' and then the saved value columns.
    ''' </summary>
    Public Sub loadthreadopenfile()
        'do search and display
        Dim linenumber As Integer
        Dim inputtext As String
        Dim valuelines As String

        linenumber = openlinenum
        inputtext = alllines(linenumber)

        ' UBound plus one equals the array length, so this test checks that the value file has a
        ' line for this row.
        If openlinenum < UBound(allvaluelines) + 1 Then
            valuelines = allvaluelines(openlinenum)
        Else
            valuelines = "nothing"
        End If

        If inputtext = String.Empty Then
            inputtext = "noname"
        End If
        ListView1.Items.Add(inputtext.ToLower)

        If inputtext.Contains("@") Then

            probabledomainname = inputtext.Substring(InStr(inputtext, "@"))
            probablenames = inputtext.Substring(0, InStr(inputtext, "@") - 1)
        Else
            probabledomainname = "nodomain"
            probablenames = "cleanup"
        End If

        ' The row just added is the last item, at index listnum - 1.
        listnum = ListView1.Items.Count
        ListView1.Items(listnum - 1).SubItems.Add(probabledomainname)
        ListView1.Items(listnum - 1).SubItems.Add(probablenames)

        If valuelines = "nothing" Then
            'do nothing
        Else
            ' For example, "valid,mx1,mx2,deep" splits into four values and is joined back into
            ' "valid", "mx1,mx2" and "deep".
            Dim Words As String() = valuelines.Split(New Char() {","c})
            ' A deep verification's mail server holds a comma itself ("response,host"): the values
            ' between the status and the check type are that one column again.
            If Words.Length > 3 Then Words = {Words(0), String.Join(",", Words, 1, Words.Length - 2), Words(Words.Length - 1)}
            For Each Word As String In Words
                ListView1.Items(listnum - 1).SubItems.Add(Word)
            Next
        End If
        ' The finish steps run when the last row is added. The counter is advanced afterwards, so
        ' after the final row it equals the line count.
        If openlinenum = alllines.Length - 1 Then
            alllines = Nothing
            MsgBox("Finished importing list")
            Me.ButtonItem14.Text = "Total"
            calculatetotal()
        End If
        openlinenum = openlinenum + 1
    End Sub
#End Region
#End Region
    Private Sub ButtonItem54_Click(sender As Object, e As EventArgs) Handles ButtonItem54.Click
        SavedList.ShowDialog(Me)
    End Sub

    Private Sub ButtonItem55_Click(sender As Object, e As EventArgs) Handles ButtonItem55.Click
        search.Show()
    End Sub

    Private Sub PanelEx2_Click(sender As Object, e As EventArgs) Handles PanelEx2.Click
        MsgBox("unsubsribe method")
        Process.Start("http://www.softwarehouse.example/cgi-bin/unsubscribe")
    End Sub

    Private Sub PanelEx3_Click(sender As Object, e As EventArgs) Handles PanelEx3.Click
        MsgBox("subscribe method")
        Process.Start("http://www.softwarehouse.example/cgi-bin/newsletterpro/gpform.cgi?view=subscribe_form&newsletter_subscription_lists=98")
    End Sub

    Private Sub PanelEx4_Click(sender As Object, e As EventArgs) Handles PanelEx4.Click
        Process.Start("http://www.productsite.example")
    End Sub

    Private Sub PanelEx5_Click(sender As Object, e As EventArgs) Handles PanelEx5.Click
        Process.Start("http://www.facebook.com/productpage")
    End Sub

    Private Sub ButtonItem56_Click(sender As Object, e As EventArgs) Handles ButtonItem56.Click
        Process.Start("http://www.productsite.example/email_verifier_index.html")
    End Sub

    Private Sub ButtonItem57_Click(sender As Object, e As EventArgs) Handles ButtonItem57.Click
        ' resetcount is the last row index. An empty list gives -1, so the loop never runs and the
        ' worker reports "finished".
        resetcount = Me.ListView1.Items.Count - 1
        cancelflag = False
        disableall()
        Me.BackgroundWorker9.RunWorkerAsync()
    End Sub
    Delegate Sub resetlist(ByVal rowindex As Integer)
    Private Sub BackgroundWorker9_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker9.DoWork
        Dim backgwork As System.ComponentModel.BackgroundWorker
        backgwork = CType(sender, System.ComponentModel.BackgroundWorker)
        Dim rowindex As Integer
        ' Each row is reset on the UI thread through Invoke. cancelflag is checked only after a
        ' row is done, so the current row always completes before the worker stops.
        For rowindex = 0 To resetcount
            Me.Invoke(New resetlist(AddressOf subresetlist), rowindex)
            If cancelflag = True Then
                e.Result = "cancel"
                Exit Sub
            End If
            ' The guard avoids dividing by zero when there is a single row. For example, with
            ' resetcount 4, rowindex 1 reports 25.
            If resetcount > 0 Then
                backgwork.ReportProgress(100 * rowindex / resetcount)
            Else
                backgwork.ReportProgress(100)
            End If
        Next
        e.Result = "finished"
    End Sub

    Private Sub BackgroundWorker9_ProgressChanged(sender As Object, e As ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker9.ProgressChanged
        ToolStripProgressBar1.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundWorker9_RunWorkerCompleted(sender As Object, e As ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker9.RunWorkerCompleted
        Dim it As Object = e.Result
        ' The worker's result is compared as a string: "cancel" or "finished".
        If it = "cancel" Then
            Call enableall()
            MsgBox("Reset Successfully Cancelled")
        ElseIf it = "finished" Then
            Call enableall()
            MsgBox("Reset Successfully Completed")
        End If
    End Sub
    ''' <summary>
    ''' Removes up to three subitems, starting at index 3, highest index first so lower indices do
    ''' not shift before their turn. Index 0 (the item text), 1 (domain) and 2 (name) are kept.
    ''' </summary>
    Public Sub subresetlist(ByVal rowindex As Integer)
        If Me.ListView1.Items(rowindex).SubItems.Count() > 5 Then
            Me.ListView1.Items(rowindex).SubItems.RemoveAt(5)

        End If
        If Me.ListView1.Items(rowindex).SubItems.Count() > 4 Then
            Me.ListView1.Items(rowindex).SubItems.RemoveAt(4)

        End If
        If Me.ListView1.Items(rowindex).SubItems.Count() > 3 Then
            Me.ListView1.Items(rowindex).SubItems.RemoveAt(3)

        End If

    End Sub

    ''' <summary>
    ''' Fetches the server's database version text. When it differs from currentdatabasever, the
    ''' worker downloads two lists into the startup folder and loads both local copies into
    ''' knowndomainlist and knownmxname.
    ''' </summary>
    Private Sub BackgroundWorker10_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker10.DoWork
        Dim resp As System.Net.HttpWebResponse = Nothing
        Dim sr As System.IO.StreamReader = Nothing
        Dim sourcecodetext As String = "0.0.0.0"
        Dim parseurl As String
        Dim linearray As String()
        parseurl = "http://www.softwarehouse.example/cgi-bin/databaseversion.txt"
        Try
            Dim wreq As System.Net.HttpWebRequest = System.Net.WebRequest.Create(parseurl)
            wreq.Timeout = 10000
            resp = wreq.GetResponse()
            sr = New System.IO.StreamReader(resp.GetResponseStream)
            sourcecodetext = sr.ReadToEnd()
            sr.Close()
            sourcecodetext = sourcecodetext.Trim
            If sourcecodetext = currentdatabasever Then
            Else
                Dim latestdatabasever As String = sourcecodetext
                wreq = System.Net.WebRequest.Create("http://www.softwarehouse.example/cgi-bin/emailcheckit.log")
                wreq.Timeout = 100000
                resp = wreq.GetResponse()
                sr = New System.IO.StreamReader(resp.GetResponseStream)
                sourcecodetext = sr.ReadToEnd()
                sr.Close()
                ' Splitting on CR alone leaves a leading LF on each later piece when the text uses
                ' CRLF. The Trim calls below remove it when the lines are loaded.
                linearray = sourcecodetext.Split(ControlChars.Cr)
                System.IO.File.WriteAllLines(Application.StartupPath + "\emailcheckit.log", linearray)
                wreq = System.Net.WebRequest.Create("http://www.softwarehouse.example/cgi-bin/mxrecord.log")
                wreq.Timeout = 100000
                resp = wreq.GetResponse()
                sr = New System.IO.StreamReader(resp.GetResponseStream)
                sourcecodetext = sr.ReadToEnd()
                sr.Close()
                linearray = sourcecodetext.Split(ControlChars.Cr)
                System.IO.File.WriteAllLines(Application.StartupPath + "\mxrecord.log", linearray)

                ' The new version is saved only after both files are written. A failed download
                ' skips this step through the Catch, so the next start tries again.
                My.Settings.currentdatabasever = latestdatabasever
                My.Settings.Save()
            End If

        Catch
            If Not resp Is Nothing Then resp.Close()
        Finally
            If Not resp Is Nothing Then resp.Close()
        End Try
        Dim emailcheckitarray As String()
        Dim mxrecordarray As String()
        ' The local copies are read whatever the download outcome. If a file is missing, DoWork
        ' throws, and RunWorkerCompleted still runs and closes Form2.
        emailcheckitarray = System.IO.File.ReadAllLines(Application.StartupPath + "\emailcheckit.log")
        mxrecordarray = System.IO.File.ReadAllLines(Application.StartupPath + "\mxrecord.log")
        Dim itemline As String
        For Each itemline In emailcheckitarray
            itemline = itemline.Trim
            ' Blank lines are added as empty strings. The lists grow on each run of this worker
            ' because nothing here clears them.
            knowndomainlist.Add(itemline)
        Next
        For Each itemline In mxrecordarray
            itemline = itemline.Trim
            knownmxname.Add(itemline)
        Next
    End Sub

    Private Sub BackgroundWorker10_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker10.RunWorkerCompleted
        ' Closing Form2 ends the ShowDialog call in Timer1_Tick.
        Form2.Close()
    End Sub

#Region "update"


    Private Sub BackgroundWorker11_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker11.DoWork
        Dim checkupdateonload As New updateclass.update
        If checkupdateonload.checkforupdate() = True Then
            ' The checked object, with the update's version and size; when there is no update,
            ' Result stays Nothing, and the completion handler takes its "latest version" branch.
            e.Result = checkupdateonload


        End If
    End Sub

    Private Sub BackgroundWorker11_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker11.RunWorkerCompleted
        Dim checkupdateonload As updateclass.update = e.Result
        Dim result As DialogResult
        If checkupdateonload IsNot Nothing Then
            Form2.Hide()
            Dim uptext As String = "Update Available, Latest Version: " & checkupdateonload.progver.ToString & " Size of update: " & checkupdateonload.updatesize.ToString
            result = MsgBox(uptext, MsgBoxStyle.YesNo)
            If result = DialogResult.Yes Then
                ' Hands the checked object to BackgroundWorker12 and keeps Form2 modal until that
                ' worker's completion closes it.
                BackgroundWorker12.RunWorkerAsync(checkupdateonload)
                Form2.ShowDialog(Me)
            End If
        Else
            Form2.Hide()
            MsgBox("You are currently using the latest version")
        End If
    End Sub

    Private Sub BackgroundWorker12_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker12.DoWork
        ' The object that BackgroundWorker11 checked: updatenow needs its deployment.
        Dim getnowupdate As updateclass.update = e.Argument
        e.Result = False
        e.Result = getnowupdate.updatenow()
    End Sub

    Private Sub BackgroundWorker12_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker12.RunWorkerCompleted
        Form2.Close()
        ' A False result means updatenow reported failure. The user is then pointed to a manual
        ' download.
        If e.Result = False Then
            MsgBox("An error has occured during the update, Manually update, by download new version from http://softwarehouse.example ")
        Else
            Dim result As DialogResult
            result = MsgBox("Update Completed. Do you want to restart now", MsgBoxStyle.YesNo)
            If result = DialogResult.Yes Then
                Application.Restart()
            End If

        End If

    End Sub
#End Region

End Class
