' Runs the form's long list operations on BackgroundWorker components, with ListView changes made
' on the UI thread. Verification shares counters across calls: totallistcount counts rows finished
' and totallistcount1 indexes the next row. Each completion handler writes its results, refreshes
' the totals and starts the same worker again for the next batch or row, so one verification is a
' chain of worker runs that ends when the rows run out or cancelflag is set. Worker 1's completion
' applies mail server results to batches of comma-joined addresses, worker 3 checks one address
' per run, worker 2 finds repeated row texts to delete and worker 4 turns pasted text into rows.
Imports System.ComponentModel
Imports System.Threading.Thread
Imports DevComponents.DotNetBar
Imports System.Drawing.Drawing2D
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System.Net
Imports System.Management
Imports System.Deployment.Application

Partial Public Class Form1
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Utility Function Verification "

    ''' <summary>
    ''' Runs on the UI thread after each batch: applies the batch's results to consecutive rows,
    ''' updates totals and progress, then starts the next batch on the same worker or finishes the
    ''' run.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim mxrecord As New ArrayList
        ' Entry i of the result belongs to row totallistcount1 + i, so the number and order of
        ' results must match the rows that were joined into the batch.
        mxrecord = e.Result
        Dim loop1 As Integer
        For loop1 = 0 To mxrecord.Count - 1
            ' With donotcheck on, a row with a sixth subitem is updated only when that subitem
            ' reads "Prevent Check", and the marker treated as invalid is then "No Mail Server
            ' Address"; other such rows are counted but left unchanged.
            If ListView1.Items(totallistcount1).SubItems.Count > 5 And donotcheck = True Then
                If ListView1.Items(totallistcount1).SubItems(5).Text = "Prevent Check" Then
                    ' The second test compares the trimmed result, so a marker padded with spaces
                    ' still counts as invalid.
                    If mxrecord(loop1) = "No Mail Server Address" Or Trim(mxrecord(loop1)) = "No Mail Server Address" Then
                        totalinvalidaddress = totalinvalidaddress + 1
                        ListView1.addinvalidmx(totallistcount1)
                    Else
                        totalvalidaddress = totalvalidaddress + 1
                        ListView1.addvalidmx(totallistcount1, mxrecord(loop1))
                    End If
                End If
            Else
                ' Rows without a sixth subitem, and every row when donotcheck is off, count as
                ' invalid only on the "No Mail Server No Timeout" marker; other results are passed
                ' to addvalidmx as the server name.
                If mxrecord(loop1) = "No Mail Server No Timeout" Or Trim(mxrecord(loop1)) = "No Mail Server No Timeout" Then
                    totalinvalidaddress = totalinvalidaddress + 1
                    ListView1.addinvalidmx(totallistcount1)
                Else
                    totalvalidaddress = totalvalidaddress + 1
                    ListView1.addvalidmx(totallistcount1, mxrecord(loop1))
                End If
            End If
            ' totallistcount counts rows finished, for progress and notices; totallistcount1 is
            ' the index of the next row to read.
            totallistcount = totallistcount + 1
            totallistcount1 = totallistcount1 + 1
            ' In the free version a modal notice opens at 25 processed rows and again each time 25
            ' more have passed since the last one (25, 50, 75); ShowDialog blocks this handler, so
            ' the next batch waits until it closes.
            If My.Settings.Fullversion = False Then
                If totallistcount = 25 Then
                    FreeVersionNotification.timetoshow = 20
                    previousfreeversionnotification = 25
                    FreeVersionNotification.Timer1.Enabled = True
                    FreeVersionNotification.ShowDialog(Me)

                ElseIf totallistcount - previousfreeversionnotification = 25 Then
                    FreeVersionNotification.timetoshow = 20
                    previousfreeversionnotification = totallistcount
                    FreeVersionNotification.Timer1.Enabled = True
                    FreeVersionNotification.ShowDialog(Me)
                End If

            End If
        Next

410:
        ' Share of all rows done: 50 of 200 rows gives 100 / 200 * 50 = 25. The division is
        ' floating-point and the result is rounded to an Integer on assignment.
        ToolStripProgressBar1.Value = 100 / ListView1.Items.Count * totallistcount
        labelcurrent.Text = "Current : " + CStr(totallistcount)
        ' Valid and invalid shares are of rows processed so far, not of all rows: 30 valid out of
        ' 40 gives 75.
        ProgressBar1.Position = 100 / totallistcount * totalvalidaddress
        ProgressBar2.Position = 100 / totallistcount * totalinvalidaddress
        ProgressBar3.Position = 0
        Label1.Text = "Total Valid Email: " + CStr(totalvalidaddress)
        Label2.Text = "Total Invalid Email: " + CStr(totalinvalidaddress)
        Label3.Text = "Total Unknown Address: 0"

        If totallistcount < ListView1.Items.Count Then
            ' In this chain cancelflag is read only between batches, so a cancel waits until the
            ' current batch has finished.
            If cancelflag = False Then
                Dim loop2 As Integer
                Dim batchtext As String = String.Empty
                ' If at least backthread rows remain from totallistcount1, exactly backthread rows
                ' are taken; otherwise the rest are. With backthread 5 and 12 rows,
                ' totallistcount1 = 5 takes rows 5 to 9, and totallistcount1 = 10 takes rows 10
                ' and 11.
                If (ListView1.Items.Count - totallistcount1) > My.Settings.backthread - 1 Then

                    For loop2 = totallistcount1 To totallistcount1 + (My.Settings.backthread - 1)

                        ' Rows with donotcheck on, a sixth subitem and no "Prevent Check" in it
                        ' are never put into a batch.
                        If donotcheck = True Then
                            If ListView1.Items(loop2).SubItems.Count > 5 Then
                                If ListView1.Items(loop2).SubItems(5).Text <> "Prevent Check" Then
                                    ' A row to skip after rows already in the batch ends the batch;
                                    ' it is skipped when the next batch starts at it.
                                    If loop2 > totallistcount1 Then Exit For
                                    ' A skipped row at the start of a batch is counted as
                                    ' processed with no lookup. GoTo 410 refreshes progress and
                                    ' rebuilds the batch from the following row; the Dim above
                                    ' runs again, so batchtext starts empty.
                                    totallistcount = totallistcount + 1
                                    totallistcount1 = totallistcount1 + 1
                                    ' The full version jumps back at once; the free version first
                                    ' applies the same 25-row notice rule.
                                    If My.Settings.Fullversion Then GoTo 410
                                    If totallistcount = 25 Then
                                        FreeVersionNotification.timetoshow = 20
                                        previousfreeversionnotification = 25
                                        FreeVersionNotification.Timer1.Enabled = True
                                        FreeVersionNotification.ShowDialog(Me)

                                    ElseIf totallistcount - previousfreeversionnotification = 25 Then
                                        FreeVersionNotification.timetoshow = 20
                                        previousfreeversionnotification = totallistcount
                                        FreeVersionNotification.Timer1.Enabled = True
                                        FreeVersionNotification.ShowDialog(Me)
                                    End If
                                    GoTo 410
                                End If
                            End If

                        End If
                        If batchtext = String.Empty Then
                            batchtext = ListView1.Items(loop2).Text
                        Else
                            batchtext += "," + ListView1.Items(loop2).Text
                        End If

                        Try
                            ' The status goes in subitem 3. Rows made by addtolistfrombackground
                            ' have three subitems (text, domain, name), so index 3 throws and the
                            ' Catch appends one, which lands at index 3.
                            ListView1.Items(loop2).SubItems(3).Text = "Checking"
                            ListView1.Items(loop2).ForeColor = Color.SkyBlue
                        Catch
                            ListView1.Items(loop2).SubItems.Add("Checking")
                            ListView1.Items(loop2).ForeColor = Color.SkyBlue
                        End Try

                    Next
                Else
                    ' Same steps as the branch above, for a final batch that runs to the last row.
                    For loop2 = totallistcount1 To ListView1.Items.Count - 1

                        If donotcheck = True Then
                            If ListView1.Items(loop2).SubItems.Count > 5 Then
                                If ListView1.Items(loop2).SubItems(5).Text <> "Prevent Check" Then
                                    If loop2 > totallistcount1 Then Exit For
                                    totallistcount = totallistcount + 1
                                    totallistcount1 = totallistcount1 + 1
                                    If My.Settings.Fullversion Then GoTo 410
                                    If totallistcount = 25 Then
                                        FreeVersionNotification.timetoshow = 20
                                        previousfreeversionnotification = 25
                                        FreeVersionNotification.Timer1.Enabled = True
                                        FreeVersionNotification.ShowDialog(Me)

                                    ElseIf totallistcount - previousfreeversionnotification = 25 Then
                                        FreeVersionNotification.timetoshow = 20
                                        previousfreeversionnotification = totallistcount
                                        FreeVersionNotification.Timer1.Enabled = True
                                        FreeVersionNotification.ShowDialog(Me)
                                    End If
                                    GoTo 410
                                End If
                            End If

                        End If
                        If batchtext = String.Empty Then
                            batchtext = ListView1.Items(loop2).Text
                        Else
                            batchtext += "," + ListView1.Items(loop2).Text
                        End If

                        Try
                            ListView1.Items(loop2).SubItems(3).Text = "Checking"
                            ListView1.Items(loop2).ForeColor = Color.SkyBlue
                        Catch
                            ListView1.Items(loop2).SubItems.Add("Checking")
                            ListView1.Items(loop2).ForeColor = Color.SkyBlue
                        End Try

                    Next

                End If

                ' Its completion re-enters this handler, which continues the chain.
                BackgroundWorker1.RunWorkerAsync(batchtext)
            Else

                ' On cancel the counts are saved and the controls re-enabled before the handler
                ' returns, so no further batch is started.
                savevalues()
                MsgBox("Email Address Verification has been terminated.")
                enableall()
                ButtonItem14.Text = "Send Verifivation"
                ShowLoadAlert("Email Address Verification has been terminated from user.")
                Exit Sub
            End If
        Else
            ' All rows are processed: the counts are saved and the controls re-enabled.
            savevalues()
            MsgBox("Procedure is completed.")
            ButtonItem14.Text = "Send Verifivation"
            enableall()
            ShowLoadAlert("Procedure is completed.")
        End If

    End Sub
    ''' <summary>
    ''' Returns the host name of the domain's MX record with the lowest Preference, asking the DNS
    ''' server at pdnsaddress up to My.Settings.retrynumber times. If every attempt throws or finds
    ''' no records, "No Mail Server" is returned; a picked record with an empty name gives "No Mail
    ''' Server No Timeout". A retrynumber below 1 skips the loop and returns "No Mail Server".
    ''' </summary>
    Function getmxrecord(ByVal domain As String, ByVal pdnsaddress As String) As String
        Dim finalmx As String
        Dim priority As Integer
        priority = 0
        finalmx = "No Mail Server"
        ' priority is not reset between attempts, so a later attempt replaces an earlier pick only
        ' with a lower Preference.
        For loop1 As Integer = 1 To My.Settings.retrynumber

            Try
                ' IPAddress.Parse throws for a malformed server address, and the Catch turns that
                ' attempt into "No Mail Server".
                Dim ipaddress As IPAddress = IPAddress.Parse(pdnsaddress)
                Dim result As Bdev.Net.Dns.MXRecord()
                result = Bdev.Net.Dns.Resolver.MXLookup(domain, ipaddress)
                For loop2 As Integer = 0 To result.Length - 1
                    ' Zero means nothing is picked yet, so the record with the smallest Preference
                    ' (the primary server) is kept and a record with Preference 0 is replaced by
                    ' the one after it; preferences 10 and 20 keep the 10.
                    If priority = 0 Then
                        priority = result(loop2).Preference
                        finalmx = result(loop2).DomainName
                    Else

                        If result(loop2).Preference < priority Then
                            priority = result(loop2).Preference
                            finalmx = result(loop2).DomainName
                        End If
                    End If
                Next
            Catch
                ' Any exception in an attempt sets the unfound marker, and the loop tries again.
                finalmx = "No Mail Server"
            End Try
            ' Retrying stops at the first non-empty name: with retrynumber 3, a first attempt that
            ' throws and a second that returns records make two attempts.
            If finalmx <> String.Empty And finalmx <> "No Mail Server" Then
                Exit For
            End If
        Next
        ' Empty only when the picked record's DomainName is empty.
        If finalmx = String.Empty Then
            finalmx = "No Mail Server No Timeout"
        End If

        Return finalmx
    End Function
    ''' <summary>
    ''' Single-attempt form of getmxrecord: the same lowest-Preference choice and the same markers,
    ''' with no retry.
    ''' </summary>
    Private Function getmxrecord1(ByVal domain As String, ByVal pdnsaddress As String) As String
        Dim finalmx As String
        Dim priority As Integer
        priority = 0
        finalmx = "No Mail Server"


        Try
            Dim ipaddress As IPAddress = IPAddress.Parse(pdnsaddress)
            Dim result As Bdev.Net.Dns.MXRecord()
            result = Bdev.Net.Dns.Resolver.MXLookup(domain, ipaddress)
            For loop2 As Integer = 0 To result.Length - 1
                If priority = 0 Then
                    priority = result(loop2).Preference
                    finalmx = result(loop2).DomainName
                Else

                    If result(loop2).Preference < priority Then
                        priority = result(loop2).Preference
                        finalmx = result(loop2).DomainName
                    End If
                End If
            Next
        Catch
            finalmx = "No Mail Server"
        End Try

        If finalmx = String.Empty Then
            finalmx = "No Mail Server No Timeout"
        End If

        Return finalmx
    End Function

    ''' <summary>
    ''' Finds repeated entries in the ArrayList of row texts: the first occurrence of each text is
    ''' kept and the index of each later repeat is appended as ",index"; a, b, a, c, b gives ",2,4".
    ''' The indexes are positions in the ArrayList, so they match ListView rows only if the texts
    ''' were passed in row order.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        Dim loop1 As Integer
        Dim bgWorker2 As BackgroundWorker = _
            CType(sender, BackgroundWorker)
        If bgWorker2.CancellationPending Then
            e.Cancel = True
        End If
        Dim itemtexts As ArrayList = New ArrayList
        itemtexts = e.Argument
        Dim removelist As String = ""

        Dim alreadyadded As New ArrayList

        For loop1 = 0 To itemtexts.Count - 1
            ' Setting the loop variable to the last index makes this pass examine the last item,
            ' and the loop then ends.
            If cancelflag = True Then
                loop1 = itemtexts.Count - 1
            End If
            If alreadyadded.Contains(itemtexts(loop1)) Then
                removelist += "," + CStr(loop1)
            Else
                alreadyadded.Add(itemtexts(loop1))
            End If
            ' With 5 items this reports 20, 40, 60, 80 and 100; ReportProgress needs the worker's
            ' WorkerReportsProgress to be enabled.
            bgWorker2.ReportProgress(100 / itemtexts.Count * (loop1 + 1))
        Next

        e.Result = removelist
        itemtexts.Clear()
        itemtexts = Nothing
        alreadyadded.Clear()
        alreadyadded = Nothing
    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so the progress bar can be set directly.
    ''' </summary>
    Private Sub BackgroundWorker2_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker2.ProgressChanged
        ToolStripProgressBar1.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' Deletes the rows whose indexes worker 2 returned, then refreshes the total and re-enables
    ''' the controls.
    ''' </summary>
    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        Dim result As String = e.Result

        Dim existingitem As Integer = 0

        If result <> "" Then
            ' Drops the leading comma so Split yields only index strings.
            result = result.Substring(1)
            For Each rowindex As String In Split(result, ",")
                ' The indexes are ascending and each RemoveAt moves later rows up by one, so the
                ' count already removed is subtracted: ",2,4" removes row 2, then row 4 - 1 = 3,
                ' which was row 4 before the first removal.
                ListView1.Items.RemoveAt(Val(rowindex) - existingitem)

                existingitem = existingitem + 1
            Next
        End If

        labeltotal.Text = "Total : " + CStr(ListView1.Items.Count)
        enableall()
        ButtonItem14.Text = "Remove Duplicates"
    End Sub

    ''' <summary>
    ''' Checks one address with bal.IsValidEmailAddress and returns "Verified" or "Not Working",
    ''' updating the shared totals from the worker thread; the UI reads them only after the run
    ''' completes.
    ''' </summary>
    Private Sub BackgroundWorker3_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        Dim bgWorker3 As BackgroundWorker = _
            CType(sender, BackgroundWorker)
        Dim address As String = CStr(e.Argument)

        ' When cancelled, no result is set; reading e.Result of a cancelled run throws in the
        ' completion handler, whose Catch ends the run.
        If bgWorker3.CancellationPending Then
            e.Cancel = True
        Else

            If bal.IsValidEmailAddress(address) Then
                e.Result = "Verified"
                totalvalidaddress = totalvalidaddress + 1
            Else
                e.Result = "Not Working"
                totalinvalidaddress = totalinvalidaddress + 1
            End If

        End If

    End Sub


    ''' <summary>
    ''' Applies the single result to row totallistcount, moves to the next row that needs a check
    ''' and starts worker 3 again for it, so rows are checked one at a time.
    ''' </summary>
    Private Sub BackgroundWorker3_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted
        Try
            If donotcheck = False Then
                If e.Result = "Not Working" Then
                    ListView1.markinvalid(totallistcount)
                Else
                    ListView1.markvalid(totallistcount)
                End If
            Else

                ' With donotcheck on, only rows with three or fewer subitems, meaning no status
                ' yet, are marked; rows that already have a status keep it.
                If ListView1.Items(totallistcount).SubItems.Count <= 3 Then
                    If e.Result = "Not Working" Then
                        ListView1.markinvalid(totallistcount)
                    Else
                        ListView1.markvalid(totallistcount)
                    End If
                End If
            End If

' Jump target for skipping rows: each pass advances one row and refreshes the progress and totals.
NextRow:
            totallistcount = totallistcount + 1
            ToolStripProgressBar1.Value = 100 / ListView1.Items.Count * totallistcount
            labelcurrent.Text = "Current : " + CStr(totallistcount)
            Label1.Text = "Total Valid Email: " + CStr(totalvalidaddress)
            Label2.Text = "Total Invalid Email: " + CStr(totalinvalidaddress)
            ProgressBar1.Position = 100 / totallistcount * totalvalidaddress
            ProgressBar2.Position = 100 / totallistcount * totalinvalidaddress
            If totallistcount < ListView1.Items.Count Then
                If cancelflag = False Then
                    If donotcheck = True Then
                        ' A row that already has a status is counted as processed without a check;
                        ' the jumps stop at the next row needing one or at the end of the list.
                        If ListView1.Items(totallistcount).SubItems.Count > 3 Then
                            GoTo NextRow
                        End If
                    End If
                    ' The row text is the address itself.
                    BackgroundWorker3.RunWorkerAsync(ListView1.Items(totallistcount).Text)
                Else

                    savevalues()
                    MsgBox("Email Address Verification has been terminated.")
                    enableall()
                    ButtonItem14.Text = "Send Verifivation"
                    Exit Sub
                End If
            Else
                ProgressBar1.Position = 100 / totallistcount * totalvalidaddress
                ProgressBar2.Position = 100 / totallistcount * totalinvalidaddress
                ProgressBar3.Position = 0
                Label1.Text = "Total Valid Email: " + CStr(totalvalidaddress)
                Label2.Text = "Total Invalid Email: " + CStr(totalinvalidaddress)
                Label3.Text = "Total Unknown Address: 0"
                savevalues()
                MsgBox("Procedure is completed.")
                enableall()
                ButtonItem14.Text = "Send Verifivation"
                ShowLoadAlert("Procedure is completed.")
            End If
        Catch
            ' Any error here ends the run with the termination message and re-enables the controls.
            MsgBox("Email Address Verification has been terminated.")
            enableall()
            ButtonItem14.Text = "Send Verifivation"
            Exit Sub

        End Try
    End Sub

    ''' <summary>
    ''' Parses pasted text into rows in the background. Each entry is either "address#name" or a
    ''' bare address, and each is sent to addtolistfrombackground on the UI thread as
    ''' "address,name,domain". cancelflag stops the import between entries, leaving rows already
    ''' added.
    ''' </summary>
    Private Sub BackgroundWorker4_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker4.DoWork

        Dim input As String = CStr(e.Argument)

        Dim email As String
        Dim name As String

        Dim linedes As String
        Dim delim() As Char = ("," & vbCrLf).ToCharArray

        Dim bgWorker4 As BackgroundWorker = _
                                 CType(sender, BackgroundWorker)

        If bgWorker4.CancellationPending Then
            e.Cancel = True
        End If

        ' Commas, CR and LF are split separately; the empty entries between them (as in each
        ' CRLF) are dropped, and every other entry becomes a list row.
        Dim allwords() As String = input.Split(delim, StringSplitOptions.RemoveEmptyEntries)
        input = ""
        Dim totalword As Integer = allwords.Length
        Dim currentword As Integer = 0
        For Each line As String In allwords
            If cancelflag = True Then
                Exit For
            End If

            ' Trimming happens after the split, so an entry of only spaces becomes an empty string
            ' and still adds a row with empty text.
            line = Trim(line)
            If line.Contains("#") Then
                name = line.Substring(InStr(line, "#"))
                email = line.Substring(0, InStr(line, "#") - 1)
            Else
                ' A line without "#" is the address, and the part before "@" is its name.
                name = line.Split("@"c)(0)
                email = line
            End If

            linedes = email + "," + name + "," + email.Substring(InStr(email, "@"))

            ' Invoke runs the row insert on the UI thread that owns the ListView and waits for it,
            ' so rows appear in input order.
            Me.Invoke(New UpdateProgressDelegate(AddressOf addtolistfrombackground), linedes)
            currentword += 1
            ' With 3 entries this reports 33, 67 and 100 after rounding.
            bgWorker4.ReportProgress(100 / totalword * currentword)
        Next
        allwords = Nothing
        e.Result = "1"
    End Sub
    ''' <summary>
    ''' Adds one row from an "address,name,domain" string: the address is the row text, and the
    ''' domain and the name become subitems 1 and 2. The verification handlers rely on this
    ''' three-subitem layout when they put the status in subitem 3 and treat rows with more subitems
    ''' as already checked.
    ''' </summary>
    Public Sub addtolistfrombackground(ByVal message As String)

        Dim drowArr() As String
        Dim email As String
        Dim name As String
        Dim domain As String

        Dim delim() As Char = {","c}
        drowArr = message.Split(delim)

        ' Element 0 is the address, element 1 the name and element 2 the domain; a comma inside
        ' the name shifts these fields.
        email = drowArr.GetValue(0)
        name = drowArr.GetValue(1)
        domain = drowArr.GetValue(2)

        ListView1.Items.Add(email)
        Dim totalitem As Integer
        totalitem = ListView1.Items.Count
        ListView1.Items(totalitem - 1).SubItems.Add(domain)
        ListView1.Items(totalitem - 1).SubItems.Add(name)

    End Sub
#End Region


End Class
