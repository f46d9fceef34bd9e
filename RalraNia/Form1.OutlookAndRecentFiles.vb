' Handles contact import, address verification, clipboard paste and the recent-file list for the
' main form. Outlook contacts are read on BackgroundWorker6, and each row is added to ListView1 on
' the UI thread through Invoke. A spreadsheet column is joined into one comma-separated string by
' BackgroundWorker5, whose completion passes that string to BackgroundWorker4. BackgroundWorker8
' checks one address per run, and its completion starts the next run, using totallistcount2 as the
' row cursor. All of these share cancelflag, and the recent-file buttons mirror nine settings
' slots kept by addtomrf.
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Rendering
Imports System.Runtime.InteropServices

Imports System.Net.Mail
Imports System.Data

Imports System.ComponentModel




Partial Public Class Form1
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Import Outlook Contact"



    Private Sub BackgroundWorker4_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker4.ProgressChanged
        ToolStripProgressBar1.Value = e.ProgressPercentage
    End Sub

    Private Sub BackgroundWorker4_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker4.RunWorkerCompleted
        ' Only a result of "1" runs the steps below. Any other result skips all of them, including
        ' enableall and the messages.
        If e.Result = "1" Then
            'finally do remove duplicate process
            performremoveduplicatesperprocess()

            enableall()
            ' Duplicate removal has already run before this check, so a canceled run still removes
            ' duplicates from whatever was processed.
            If cancelflag = True Then
                MsgBox("Process canceled by user", MsgBoxStyle.OkOnly)
                enableall()
                ButtonItem14.Text = "Remove duplicate and unverified one"
                Exit Sub
            End If
            MsgBox("Operation completed(Remove duplicate)", MsgBoxStyle.OkOnly)
            enableall()
            ButtonItem14.Text = "Performed once only, Select Duplicate Only first"

        End If

    End Sub
    Private Sub BackgroundWorker5_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker5.DoWork
        On Error GoTo ErrorHandler


        Dim dt As New DataTable
        Dim file As String = CStr(e.Argument)
        fal.filename = file
        dt = fal.importfromexcelfile
        Dim str As String = String.Empty
        Dim separator As String = ","
        Dim dr As DataRow
        For Each dr In dt.Rows()
            str = str & separator & dr(CULTURE_COLUMNA).ToString

        Next
        ' On an empty sheet str is still empty, so Substring(1) throws and control jumps to
        ' ErrorHandler, which returns "Error".
        str = str.Substring(1)
        dt.Clear()
        dt = Nothing
        e.Result = str
        Exit Sub
ErrorHandler:
        ' Both branches set the same "Error" result, so every trapped error is reported to the
        ' completion handler alike.
        If Err.Number = 13 Then
            e.Result = "Error"

            Exit Sub
        End If

        e.Result = "Error"


    End Sub

    Private Sub BackgroundWorker5_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker5.RunWorkerCompleted
        Dim str As String = CType(e.Result, String)

        ' In VB a Nothing string compares equal to "", so a Nothing result lands in the first
        ' case. Only a string that is neither "" nor "Error" is handed on to BackgroundWorker4.
        Select Case str


            Case ""


                MsgBox("Error Importing Information, please try again", MsgBoxStyle.OkOnly)
                Exit Sub


            Case "Error"
                MsgBox("File does not have any contents", MsgBoxStyle.OkOnly)
                Exit Sub
        End Select
        Me.BackgroundWorker4.RunWorkerAsync(str)

    End Sub

    ''' <summary>
    ''' Returns True only when InternetGetConnectedState succeeds and the offline bit (&amp;H20) is
    ''' clear. For example, flags &amp;H21 And &amp;H20 give &amp;H20, so the result is False.
    ''' </summary>
    Public Function CheckInetConnection(ByVal sUrlOfInterest As String) As Boolean
        Dim iOptions As Long
        Dim bRes As Boolean
        Const INTERNET_CONNECTION_OFFLINE As Long = &H20L
        bRes = InternetGetConnectedState(iOptions, 0)

        If bRes = True Then
            If (iOptions And INTERNET_CONNECTION_OFFLINE) = INTERNET_CONNECTION_OFFLINE Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function

    Private Sub BackgroundWorker6_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker6.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        ' A pending cancellation here only records "1" as the result; the import below still runs,
        ' and the completion handler reads cancelflag rather than this result.
        If (worker.CancellationPending = True) Then
            e.Result = "1"
        End If


        Dim app As Outlook._Application
        Dim ns As Outlook._NameSpace
        Dim cont As Outlook.ContactItem
        Dim str As String
        Try
            ' Any exception inside this Try, including failure to create the Outlook application,
            ' ends the whole import in the Catch.
            app = New Outlook.Application
            ns = app.Session
            Dim customerFolder As Outlook.MAPIFolder
            customerFolder = ns.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts)
            Dim contacts As Outlook.Items
            contacts = customerFolder.Items
            ' An empty contacts folder leaves hasoutlookimported False, so the completion handler
            ' shows the "Cannot find outlook" message.
            If contacts.Count > 0 Then
                hasoutlookimported = True
            End If
            ' Outlook Items collections are 1-based, so the loop runs from 1 to Count.
            For ctr As Integer = 1 To contacts.Count

                ' Setting ctr to Count makes this the last pass: the current contact is still
                ' processed and then the loop exits.
                If cancelflag = True Then
                    ctr = contacts.Count

                End If

                ' An item in the folder that is not a ContactItem makes this cast throw, which
                ' ends the loop in the Catch with the import marked as failed.
                cont = CType(contacts.Item(ctr), Outlook.ContactItem)
                str = cont.Email1Address
                If cont.FirstName <> String.Empty Then
                    str = str & ", " & cont.FirstName
                Else
                    str = str & ", "
                End If

                ' Invoke runs the ListView update on the UI thread. It blocks this worker until
                ' the row has been added. A contact without an address (no "@") gives no row.
                If InStr(cont.Email1Address, "@") > 0 Then
                    Me.Invoke(New importoutlookDelegate(AddressOf importoutlookbackground), str)
                End If

                ' The percentage is computed as a Double and rounded when converted. With 3
                ' contacts, ctr 1 gives 33.33, reported as 33, and ctr 3 gives 100.
                worker.ReportProgress((100 / contacts.Count) * ctr)
            Next


            cont = Nothing
            contacts = Nothing
            customerFolder = Nothing
            ns = Nothing
            app = Nothing

        Catch
            ' The import did not end, so the completion does not report it as done.
            hasoutlookimported = False
            MsgBox("Outlook Not Found")

        End Try

    End Sub
    Sub importoutlookbackground(ByVal message As String)
        ' message has the form "address, name", so emailname(1) is the domain part.
        Dim vals() As String = (message.Split(","c))
        ' The address becomes the row text, and the domain becomes the first subitem.
        ListView1.Items.Add(vals(0))
        Dim idx As Integer = 0
        Dim emailname() As String = vals(0).Split("@"c)
        idx = ListView1.Items.Count() - 1
        ListView1.Items(idx).SubItems.Add(emailname(1))
        If Trim(vals(1)) = "" Then
            ListView1.Items(idx).SubItems.Add(emailname(0))
        Else
            ListView1.Items(idx).SubItems.Add(Trim(vals(1)))
        End If

    End Sub
    Private Sub BackgroundWorker6_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker6.ProgressChanged
        ToolStripProgressBar1.Value = e.ProgressPercentage
    End Sub
    ''' <summary>
    ''' Runs on the UI thread after the Outlook loop ends, whether it finished, was canceled or
    ''' failed.
    ''' </summary>
    Private Sub BackgroundWorker6_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker6.RunWorkerCompleted
        enableall()
        calculatetotal()
        If cancelflag <> True Then
            If CBool(hasoutlookimported = True) Then
                MsgBox("Process Completed, Outlook contact has been imported", MsgBoxStyle.OkOnly)
            Else
                MsgBox("Cannot find outlook or error occured", MsgBoxStyle.OkOnly)
            End If

        Else
            MsgBox("Process Canceled by User", MsgBoxStyle.OkOnly)
            enableall()
        End If
        ' Reset here so the next import starts from False and can only report success if it finds
        ' contacts again.
        hasoutlookimported = False
    End Sub
#End Region

#Region "Mrf ribbon button event"
    ''' <summary>
    ''' Shifts the nine settings slots down by one, dropping the old mrf9 and putting the new name
    ''' in mrf1. The same file opened twice takes two slots.
    ''' </summary>
    Sub addtomrf(ByVal filename As String)
        My.Settings.mrf9 = My.Settings.mrf8
        My.Settings.mrf8 = My.Settings.mrf7
        My.Settings.mrf7 = My.Settings.mrf6
        My.Settings.mrf6 = My.Settings.mrf5
        My.Settings.mrf5 = My.Settings.mrf4
        My.Settings.mrf4 = My.Settings.mrf3
        My.Settings.mrf3 = My.Settings.mrf2
        My.Settings.mrf2 = My.Settings.mrf1
        My.Settings.mrf1 = filename


        ' With an empty filename the settings still shift, but the ribbon buttons keep their old
        ' texts.
        If My.Settings.mrf1 <> String.Empty Then
            ButtonItem8.Text = My.Settings.mrf1
            ButtonItem9.Text = My.Settings.mrf2
            ButtonItem10.Text = My.Settings.mrf3
            ButtonItem11.Text = My.Settings.mrf4
            ButtonItem48.Text = My.Settings.mrf5
            ButtonItem49.Text = My.Settings.mrf6
            ButtonItem50.Text = My.Settings.mrf7
            ButtonItem51.Text = My.Settings.mrf8
            ButtonItem52.Text = My.Settings.mrf9


        End If

    End Sub


#End Region
    ''' <summary>
    ''' Sets cancelflag whenever any listed worker is busy. Nothing here resets it, and
    ''' BackgroundWorker5 is not in the list.
    ''' </summary>
    Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click

        If BackgroundWorker1.IsBusy = True Then
            cancelflag = True
            BackgroundWorker1.CancelAsync()
        End If
        If BackgroundWorker2.IsBusy = True Then
            cancelflag = True
            BackgroundWorker2.CancelAsync()
        End If
        If BackgroundWorker3.IsBusy = True Then
            cancelflag = True
            BackgroundWorker3.CancelAsync()
        End If
        If BackgroundWorker4.IsBusy = True Then
            cancelflag = True
            BackgroundWorker4.CancelAsync()
        End If
        If BackgroundWorker6.IsBusy = True Then
            ' The Outlook loop reads cancelflag alone; this worker takes no CancelAsync.
            cancelflag = True
        End If
        If BackgroundWorker7.IsBusy = True Then
            cancelflag = True
            BackgroundWorker7.CancelAsync()
        End If
        If BackgroundWorker8.IsBusy = True Then
            cancelflag = True
            BackgroundWorker8.CancelAsync()
        End If
        If BackgroundWorker9.IsBusy = True Then
            cancelflag = True
            BackgroundWorker9.CancelAsync()
        End If
    End Sub

    ''' <summary>
    ''' Verifies one address and leaves the outcome in the shared field secdomainresult rather than
    ''' in e.Result; the completion handler reads that field.
    ''' </summary>
    Private Sub BackgroundWorker8_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)


        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        secdomainresult = ControlChars.CrLf
        Dim mxrecord As String = String.Empty
        Dim email As String = CStr(e.Argument)
        If (worker.CancellationPending = True) Then


            e.Cancel = True
        Else
            'determine if email has a regular email format
            If bal.IsValidEmailAddress(email) = True Then


                ' A well-formed address counts as valid straight away unless the
                ' mailservernotfound setting equals ctrmailserverfalse, which turns on the MX
                ' lookup below.
                secdomainresult = ctrtrue
                If My.Settings.mailservernotfound = ctrmailserverfalse Then
                    Dim domainparts() As String = email.Split("@"c)
                    Dim idx As Integer
                    Dim found As Boolean
                    ' domainlist1 and mxlist1 are parallel lists, so the index of a domain in the
                    ' first list gives its cached MX result in the second.
                    If domainlist1.Contains(domainparts(1)) Then
                        idx = domainlist1.IndexOf(domainparts(1))
                        secdomainresult = CStr(mxlist1(idx))
                    Else
                        ' Spins while resolverisbusy is set, then holds the flag for the duration
                        ' of getmxrecord1.
                        Do
                        Loop While resolverisbusy
                        resolverisbusy = True
                        mxrecord = getmxrecord1(domainparts(1), dnsaddr)
                        resolverisbusy = False
                        If Not (mxrecord = ctrfalse) And Not (mxrecord = String.Empty) Then
                            secdomainresult = mxrecord
                            domainlist1.Add(domainparts(1))
                            mxlist1.Add(mxrecord)
                        Else
                            found = False
                            ' After the first failed lookup, up to My.Settings.dnscheck retries
                            ' follow. With dnscheck at 2 that makes at most 3 lookups in total,
                            ' and with 0 or less there is no retry.
                            For ctr As Integer = 1 To My.Settings.dnscheck
                                Do While resolverisbusy
                                Loop
                                resolverisbusy = True
                                mxrecord = getmxrecord1(domainparts(1), dnsaddr)
                                resolverisbusy = False
                                If Not (mxrecord = ctrfalse) And Not (mxrecord = String.Empty) Then
                                    secdomainresult = mxrecord
                                    domainlist1.Add(domainparts(1))
                                    mxlist1.Add(mxrecord)
                                    found = True
                                    Exit For
                                End If
                            Next
                            ' Failures are cached as ctrfalse too, so later addresses on the same
                            ' domain skip DNS and are marked invalid from the cache.
                            If found = False Then
                                secdomainresult = ctrfalse
                                domainlist1.Add(domainparts(1))
                                mxlist1.Add(ctrfalse)
                            End If
                        End If
                    End If
                End If
            Else
                secdomainresult = ctrfalse

            End If

        End If
    End Sub

    Private Sub BackgroundWorker8_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' A result equal to ctrempty, or one whose lowercase form equals ctrfalse, counts as
        ' invalid; every other value counts as valid, and the MX text is passed on to the row.
        If secdomainresult = ctrempty Or LCase(secdomainresult) = ctrfalse Then
            totalinvalidaddress += 1


            ListView1.addinvalidmx(totallistcount2)

        Else


            totalvalidaddress += 1

            ListView1.addvalidmx(totallistcount2, secdomainresult)

        End If

        totallistcount += 1
        totallistcount2 += 1

        ' Progress counts rows checked against all rows. With 4 rows, the first completion shows
        ' 100/4*1 = 25.
        ToolStripProgressBar1.Value = (100 / ListView1.Items.Count()) * totallistcount


        labelcurrent.Text = "Currently verifying " & totallistcount
        ' These bars show shares of the addresses checked so far. For example, 3 checked with 2
        ' valid gives 66.67, which CInt rounds to 67.
        ProgressBar1.Position = CInt((100 / totallistcount) * totalvalidaddress)
        ProgressBar2.Position = CInt((100 / totallistcount) * totalinvalidaddress)
        ProgressBar3.Position = 0
        Label1.Text = "Valid: " & totalvalidaddress
        Label2.Text = "Invalid: " & totalinvalidaddress

        Label3.Text = "Unknown: "
        ' The chain continues only while rows remain and no cancel was requested. On cancel, only
        ' enableall runs, and no message is shown.
        If totallistcount < ListView1.Items.Count Then
            If cancelflag <> True Then
                If totallistcount2 < ListView1.Items.Count() Then
                    Me.BackgroundWorker8.RunWorkerAsync(ListView1.Items(totallistcount2).Text)
                End If
            Else

                enableall()


            End If

        Else
            MsgBox("Operation completed", MsgBoxStyle.OkOnly)


            enableall()
        End If

    End Sub

    Private Sub ButtonItem47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem47.Click

        'copy from clipboard and paste

        Dim strpaste As String = facade.balextractfromstring(GetClipboardText)
        If strpaste <> "" Then
            ListView1.addall(strpaste)
        Else
            MsgBox("No text has been found in clipboard, copy some text from excel/text/word", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        MsgBox("Paste from clipboard completed, if no information has been imported the data loaded does not have any email", MsgBoxStyle.OkOnly)
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        addnew()
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ListView1.deleteselected()
        calculatetotal()
    End Sub

    Private Sub PasteClipboardDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteClipboardDataToolStripMenuItem.Click
        'copy from clipboard and paste

        Dim strpaste As String = facade.balextractfromstring(GetClipboardText)
        If strpaste <> "" Then
            ListView1.addall(strpaste)
        Else
            MsgBox("No text has been found in clipboard, copy some text from excel/text/word", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        MsgBox("Paste from clipboard completed, if no information has been imported the data loaded does not have any email", MsgBoxStyle.OkOnly)

    End Sub

    Private Sub ButtonItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem8.Click
        ' Every exception from openmrffile, whatever its cause, is reported as a missing file.
        Try
            Dim filenamegiven As String = ButtonItem8.Text
            If filenamegiven <> String.Empty Then
                openmrffile(filenamegiven)

            End If
        Catch
            MsgBox("Unable to open, file does not longer exist in drive")

        End Try

    End Sub
    Sub openmrffile(ByVal filenamegiven As String)
        ' The list is emptied and its sorter removed before importing, so the recent file
        ' replaces the current contents.
        newdeleteall()
        ListView1.SortStyle = SortableListViewLib.SortableListView.SortStyles.SortDefault
        ListView1.Sort()

        ' The last four characters choose the importer; for example, "C:\a\list.csv" gives ".csv".
        ' With no match nothing is imported, yet the list has already been emptied. A name shorter
        ' than four characters makes Substring throw, which the caller's Try catches.
        Dim ext As String = filenamegiven.Substring(filenamegiven.Length - 4)
        Select Case ext
            Case ctrtext
                openfromtextfile(filenamegiven)

            Case ctrexcel
                importexcel(filenamegiven)

            Case ctrcsv
                importcsvfile(filenamegiven)

        End Select
        ' Runs whether or not an importer was chosen, so the totals always match the cleared or
        ' refilled list.
        calculatetotal()

    End Sub
    Private Sub ButtonItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem9.Click
        ' Inlines the same clear, reset-sort and extension dispatch steps as openmrffile.
        Try
            Dim filename As String = ButtonItem9.Text
            If filename <> String.Empty Then
                newdeleteall()
                ListView1.SortStyle = SortableListViewLib.SortableListView.SortStyles.SortDefault
                ListView1.Sort()
                Dim ext As String = filename.Substring(filename.Length - 4)
                Select Case ext
                    Case ctrtext
                        openfromtextfile(filename)

                    Case ctrexcel
                        importexcel(filename)

                    Case ctrcsv
                        importcsvfile(filename)

                End Select

                calculatetotal()
            End If

        Catch
            MsgBox("Unable to open, file does not longer exist in drive")

        End Try

    End Sub

    Private Sub ButtonItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem10.Click
        ' Same inline steps as ButtonItem9_Click, applied to this button's text.
        Try
            Dim filename As String = ButtonItem10.Text
            If filename <> String.Empty Then
                newdeleteall()
                ListView1.SortStyle = SortableListViewLib.SortableListView.SortStyles.SortDefault
                ListView1.Sort()
                Dim ext As String = filename.Substring(filename.Length - 4)
                Select Case ext
                    Case ctrtext
                        openfromtextfile(filename)

                    Case ctrexcel
                        importexcel(filename)

                    Case ctrcsv
                        importcsvfile(filename)

                End Select
                calculatetotal()
            End If


        Catch
            MsgBox("Unable to open, file does not longer exist in drive")

        End Try
    End Sub

    Private Sub ButtonItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem7.Click

        Me.Close()
    End Sub

    Private Sub ButtonItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem2.Click
        addnew()

    End Sub

    Private Sub ButtonItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem4.Click
        savetext()

    End Sub

    Private Sub ButtonItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem5.Click
        ' ShowDialog blocks this handler until the wizard form is closed.
        My.Forms.wizard.ShowDialog()

    End Sub

    Private Sub ButtonItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem6.Click
        showregister()

    End Sub
    Private Sub ButtonItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem3.Click
        openfile("")

    End Sub

    Private Sub ButtonItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem11.Click
        ' Same as ButtonItem8_Click for the fourth recent-file slot; any exception is shown as a
        ' missing file.
        Try
            Dim filename As String = ButtonItem11.Text
            If filename <> String.Empty Then
                openmrffile(filename)

            End If


        Catch
            MsgBox("Unable to open, file does not longer exist in drive")

        End Try
    End Sub

    Private Sub ButtonItem48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem48.Click
        ' Same as ButtonItem8_Click for the fifth recent-file slot, which addtomrf fills from
        ' mrf5.
        Try
            Dim filename As String = ButtonItem48.Text
            If filename <> String.Empty Then
                openmrffile(filename)
            End If


        Catch
            MsgBox("Unable to open, file does not longer exist in drive")

        End Try

    End Sub


End Class
