' Handles the main form's startup, resizing and closing, and imports address lists from text,
' Excel or CSV files into ListView1, where column one holds the address, column two the domain and
' column three the name part. Text files are read line by line through queued work items that each
' marshal back to the UI thread and share the openlinenum index. CSV and extracted text are passed
' as one string to BackgroundWorker4, and verification is started through BackgroundWorker3.
' BackgroundWorker7 checks one address: syntax, then rules, then an MX host found by DNS or HTTP,
' and finally a remote check. MX answers are cached in the parallel domainlist and mxlist pairs
' that Form1_Load creates.
Imports System.Net
Imports System.Net.Sockets
Imports System.IO
Imports DevComponents.DotNetBar
Imports System.ComponentModel
Imports System
Imports System.Threading
Imports System.Collections
Imports System.Data
Imports System.Data.OleDb
Imports Microsoft
Imports Microsoft.Win32
Partial Public Class Form1
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' On close, the feedback dialog is shown modally only while the feedbackviewed setting is
    ''' still False.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If My.Settings.feedbackviewed = False Then
            FeedBack.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' The four ArrayLists form two parallel pairs: domainlist/mxlist, and domainlist1/mxlist1. An
    ''' item at index n in a domain list matches the item at index n in its MX list, so both lists
    ''' of a pair must be added to together.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        knowndomainlist = New ArrayList
        knownmxname = New ArrayList
        currentdatabasever = My.Settings.currentdatabasever
        domainlist = New ArrayList
        mxlist = New ArrayList
        domainlist1 = New ArrayList
        mxlist1 = New ArrayList
        ' Each of the nine recent-file settings, mrf1 to mrf9, is copied to its menu button. An
        ' empty setting leaves that button's caption empty.
        If (My.Settings.mrf1 <> String.Empty) Then
            ButtonItem8.Text = My.Settings.mrf1
        Else
            ButtonItem8.Text = String.Empty
        End If

        If (My.Settings.mrf2 <> String.Empty) Then
            ButtonItem9.Text = My.Settings.mrf2
        Else
            ButtonItem9.Text = String.Empty
        End If

        If (My.Settings.mrf3 <> String.Empty) Then
            ButtonItem10.Text = My.Settings.mrf3
        Else
            ButtonItem10.Text = String.Empty
        End If

        If (My.Settings.mrf4 <> String.Empty) Then
            ButtonItem11.Text = My.Settings.mrf4
        Else
            ButtonItem11.Text = String.Empty
        End If

        If (My.Settings.mrf5 <> String.Empty) Then
            ButtonItem48.Text = My.Settings.mrf5
        Else
            ButtonItem48.Text = String.Empty
        End If

        If (My.Settings.mrf6 <> String.Empty) Then
            ButtonItem49.Text = My.Settings.mrf6
        Else
            ButtonItem49.Text = String.Empty
        End If

        If (My.Settings.mrf7 <> String.Empty) Then
            ButtonItem50.Text = My.Settings.mrf7
        Else
            ButtonItem50.Text = String.Empty
        End If

        If (My.Settings.mrf8 <> String.Empty) Then
            ButtonItem51.Text = My.Settings.mrf8
        Else
            ButtonItem51.Text = String.Empty
        End If

        If (My.Settings.mrf9 <> String.Empty) Then
            ButtonItem52.Text = My.Settings.mrf9
        Else
            ButtonItem52.Text = String.Empty
        End If
    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The browser keeps a 229-pixel gap below Panel1's height, while PanelEx1 is held at a
        ' fixed 149 pixels.
        WebBrowser1.Height = Panel1.Height - 229
        PanelEx1.Height = 149
    End Sub

    Public Sub addnew()
        ' Sorting is set to SortDefault before the dialog adds a row, the same step openfile takes before
        ' importing.
        ListView1.SortStyle = SortableListViewLib.SortableListView.SortStyles.SortDefault
        ListView1.Sort()
        addone.ShowDialog()
        calculatetotal()
    End Sub

    ''' <summary>
    ''' Counts every row in the list, including rows that hold "Null" placeholders for blank lines.
    ''' </summary>
    Public Sub calculatetotal()
        labeltotal.Text = "Total: " & ListView1.Items.Count
    End Sub

    ''' <summary>
    ''' When the argument is "Delete All", the list is cleared only after a file has been chosen. A
    ''' cancelled dialog leaves the list as it was.
    ''' </summary>
    Public Sub openfile(Optional deleteall As String = "")
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Excel, Text and CSV Files (*.xls;*.txt;*.csv)|*.xls;*.txt;*.csv|Excel Files(*.xls)|*.xls|Text Files(*.txt)|*.txt|CSV Files(*.csv)|*.csv"
        OpenFileDialog1.ShowDialog()

        If OpenFileDialog1.FileName <> "" Then

            If deleteall = "Delete All" Then
                newdeleteall()
            End If

            ListView1.SortStyle = SortableListViewLib.SortableListView.SortStyles.SortDefault
            ListView1.Sort()

            Dim p As String
            ' The importer is chosen from the last four characters of the file name, compared
            ' case-sensitively. For example, "list.csv" gives ".csv", while "LIST.TXT" matches no
            ' branch and nothing is imported.
            p = OpenFileDialog1.FileName.Substring(OpenFileDialog1.FileName.Length - 4)
            If p = ".txt" Then
                ButtonItem14.Text = "Import from file"
                openfromtextfile(OpenFileDialog1.FileName)
            ElseIf p = ".xls" Then
                ButtonItem14.Text = "Import from excel"
                importexcel(OpenFileDialog1.FileName)
            ElseIf p = ".csv" Then
                ButtonItem14.Text = "Import from csv"
                importcsvfile(OpenFileDialog1.FileName)
            End If
        End If


        ' This runs whether or not a file was picked, so after a cancel it receives the empty file
        ' name.
        addtomrf(OpenFileDialog1.FileName)
        calculatetotal()
    End Sub

    Public Sub openfromtextfile(ByVal filename As String)

        ' Queues one work item per line. The items do not take a line index; each reads the shared
        ' openlinenum when it runs on the UI thread.
        alllines = IO.File.ReadAllLines(filename)
        openlinenum = 0
        Dim i As Integer
        For i = 0 To alllines.Length - 1
            ThreadPool.QueueUserWorkItem(AddressOf runopenfile)
        Next
    End Sub

    Private Sub runopenfile(ByVal State As Object)
        Try
            ' Invoke blocks the pool thread until threadopenfile finishes on the UI thread. Any
            ' exception, such as the form already being closed, is swallowed.
            Invoke(New MethodInvoker(AddressOf threadopenfile))

        Catch
        End Try

    End Sub

    Public Sub threadopenfile()
        Dim currentline As String
        currentline = alllines(openlinenum)

        ' A blank line is stored as "Null". Because "Null" has no "@", it also gets the domain
        ' "Null" and the name "User".
        If currentline = String.Empty Then
            currentline = "Null"
        End If

        ListView1.Items.Add(currentline.ToLower)

        If currentline.Contains("@") Then

            probabledomainname = currentline.Substring(InStr(currentline, "@"))
            probablenames = currentline.Substring(0, InStr(currentline, "@") - 1)
        Else
            probabledomainname = "Null"
            probablenames = "User"
        End If

        ' The row just added is the last one, so its two sub-items are attached at Count - 1.
        listnum = ListView1.Items.Count


        ListView1.Items(listnum - 1).SubItems.Add(probabledomainname)
        ListView1.Items(listnum - 1).SubItems.Add(probablenames)

        ' Only the item that handles the final line reports completion and removes duplicates.
        If openlinenum = alllines.Length - 1 Then

            MsgBox("The file have been imported successfully." & vbCrLf & "All null values are substituted with default data.", , )
            ButtonItem14.Text = "Completed"
            ShowLoadAlert("Importing completed")
            performremoveduplicatesperprocess()
        End If
        ' The index moves on here, on the UI thread, so each queued item reads the next line.
        openlinenum = openlinenum + 1
    End Sub

    Public Sub extractfromtextfile(ByVal filename As String)

        ' The file name must be set on facade before it extracts, because the extract call takes
        ' no argument.
        facade.filename = filename
        ButtonItem14.Text = "Load from textfile"
        Dim mailaddresslist As String = facade.extractfromtextfile()
        ButtonItem14.Text = "Processing"


        If mailaddresslist <> "" Then
            BackgroundWorker4.RunWorkerAsync(mailaddresslist)
            ' The status says "Completed" as soon as the worker starts, not when it finishes. An
            ' empty extraction starts no worker.
            ButtonItem14.Text = "Completed"
        End If
    End Sub

    Public Sub importcsvfile(ByVal FileName As String)
        fal.filename = FileName
        ' fal reads the CSV into one string, and facade keeps only the addresses it finds in it.
        ' An empty result means no address was found.
        Dim mailaddresslist1 As String = facade.balextractfromstring(fal.importcsvfile())
        If mailaddresslist1 = "" Then
            MsgBox("There is no valid email found in " & FileName)
            Exit Sub
        Else
            BackgroundWorker4.RunWorkerAsync(mailaddresslist1)
        End If
    End Sub

    Public Function GetClipboardText() As String

        Dim data_object As IDataObject
        data_object = Clipboard.GetDataObject()

        ' Check if the data object contains text.
        With data_object
            ' Returns Nothing, not an empty string, when the clipboard holds no text.
            If .GetDataPresent(DataFormats.Text) Then
                Return CType(data_object.GetData(DataFormats.Text), String)
            Else
                Return Nothing
            End If
        End With

    End Function
    Public Sub verifysyntax()

        ' Does nothing on an empty list. Otherwise it resets the cancel flag and counters,
        ' disables the UI and starts BackgroundWorker3 with the first row's address.
        If ListView1.Items.Count > 0 Then
            cancelflag = False
            totalvalidaddress = 0
            totalinvalidaddress = 0

            cancelflag = False
            totallistcount = 0
            totallistcount1 = 0
            totallistcount2 = 0

            Dim t As String = ListView1.Items(0).Text
            disableall()
            ButtonItem14.Text = "Verify in progress"
            donotcheck = My.Settings.reverification
            ' checksave runs here before the worker starts. Apart from this call, verifysyntax1 is
            ' identical.
            checksave()
            BackgroundWorker3.RunWorkerAsync(t)
        End If
    End Sub

    Public Sub verifysyntax1()

        If ListView1.Items.Count > 0 Then
            cancelflag = False
            totalvalidaddress = 0
            totalinvalidaddress = 0

            cancelflag = False
            totallistcount = 0
            totallistcount1 = 0
            totallistcount2 = 0

            Dim t As String = ListView1.Items(0).Text
            disableall()
            ButtonItem14.Text = "Verify in progress"
            donotcheck = My.Settings.reverification
            BackgroundWorker3.RunWorkerAsync(t)
        End If
    End Sub

    Private Sub BackgroundWorker7_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker7.DoWork
        Dim worker As BackgroundWorker = DirectCast(sender, BackgroundWorker)

        Dim mailaddress As String
        mailaddress = CType(e.Argument, String)
        Dim domainname As String
        domainname = ""



        ' Cancellation is checked only once, before any lookup starts.
        If worker.CancellationPending Then
            e.Cancel = True
            Exit Sub
        End If

        ' Only addresses that pass the syntax check go on. Later steps split on "@" and take index
        ' 1, so they rely on this check.
        If bal.IsValidEmailAddress(mailaddress) = True Then
            e.Result = "Syntax validation passed"
        Else
            e.Result = "Invalid email address syntax"
            Exit Sub
        End If

        ' checkrules returns comma-separated fields. When the first field names the trust rule,
        ' the second field ("yes" or not, in any case) settles the result with no lookup.
        Dim rulesresult As String = fal.checkrules(mailaddress)
        Dim rulefields() As String = rulesresult.Split(","c)

        If rulefields(0) = "Trust domain with email address rules" Then
            If LCase(rulefields(1)) = "yes" Then

                e.Result = "Secure and valid"
                Exit Sub

            Else

                e.Result = "Invalid syntax or not secure"

                Exit Sub


            End If
        End If


        ' When serverurl is False, the MX host comes from getmxrecord using dnsaddr. When it is
        ' True, it comes from an HTTP request. Both paths first look in the per-session cache,
        ' then in the known-domain pair.
        If My.Settings.serverurl = False Then

            Dim mailaddressarray() As String = mailaddress.Split("@"c)

            If domainlist.Contains(mailaddressarray(1)) Then
                Dim domainnameindex As Integer = domainlist.IndexOf(mailaddressarray(1))
                e.Result = mxlist.Item(domainnameindex)

                ' A cached "Null" marks a domain whose earlier lookup failed, so it is reported
                ' without asking again.
                If e.Result = "Null" Then
                    e.Result = "Domain name is not recognised by DNS"
                    Exit Sub
                End If


            ElseIf knowndomainlist.Contains(mailaddressarray(1)) Then

                Dim knowndomainindex As Integer = knowndomainlist.IndexOf(mailaddressarray(1))
                e.Result = knownmxname.Item(knowndomainindex)
            Else
                domainname = getmxrecord(mailaddressarray(1), dnsaddr)

                ' A failed lookup is cached as "Null", so later addresses at the same domain take
                ' the early exit at the cache check.
                If domainname.Contains("??") = False Or domainname = "" Then
                    e.Result = domainname
                    domainlist.Add(mailaddressarray(1))
                    mxlist.Add(domainname)

                Else
                    e.Result = "Connection not established"


                    domainlist.Add(mailaddressarray(1))
                    mxlist.Add("Null")

                    Exit Sub

                End If

            End If


        Else
            Dim mailaddressarray() As String = mailaddress.Split("@"c)

            If domainlist.Contains(mailaddressarray(1)) Then

                Dim domainnameindex As Integer = domainlist.IndexOf(mailaddressarray(1))
                e.Result = mxlist.Item(domainnameindex)

                If e.Result = "Null" Then
                    e.Result = "Domain name is not recognised by DNS"
                    Exit Sub
                End If


            ElseIf knowndomainlist.Contains(mailaddressarray(1)) Then

                Dim knowndomainindex As Integer = knowndomainlist.IndexOf(mailaddressarray(1))
                e.Result = knownmxname.Item(knowndomainindex)
            Else

                Dim request As HttpWebRequest
                Dim response As HttpWebResponse = Nothing
                Dim address As String
                Dim reader As StreamReader
                Dim mxrecordc As String = "Null"

                ' The lookup URL is the check URL with "emailaddress" replaced by "domainname",
                ' and the full address is appended. The timeout setting is in seconds, so it is
                ' multiplied by 1000 for milliseconds.
                address = globalcheckurl.Replace("emailaddress", "domainname")
                Try
                    request = DirectCast(WebRequest.Create(address & mailaddress), HttpWebRequest)
                    request.Timeout = My.Settings.timeout * 1000


                    response = DirectCast(request.GetResponse(), HttpWebResponse)
                    reader = New StreamReader(response.GetResponseStream())
                    mxrecordc = reader.ReadToEnd()

                Catch
                    If response IsNot Nothing Then
                        response.Close()
                    End If


                Finally
                    If response IsNot Nothing Then

                        response.Close()
                    End If

                End Try

                Try
                    ' Only the text before the first carriage return is kept. If the reply has
                    ' none, IndexOf returns -1, Substring throws, and "Null" is used instead.
                    mxrecordc = mxrecordc.Substring(0, mxrecordc.IndexOf(vbCr))
                Catch
                    mxrecordc = "Null"
                End Try

                ' A "Null" from here has no "??", so it is cached and set as the result. That
                ' makes the final check below be skipped.
                domainname = mxrecordc
                If domainname.Contains("??") = False Or domainname = "" Then
                    e.Result = domainname
                    domainlist.Add(mailaddressarray(1))
                    mxlist.Add(domainname)

                Else
                    e.Result = "Connection not established"


                    domainlist.Add(mailaddressarray(1))
                    mxlist.Add("Null")

                    Exit Sub

                End If

            End If


        End If

        ' The final check sends the address with the MX host as the dnsserver parameter.
        If Not e.Result = "Null" Then


            Dim response As HttpWebResponse = Nothing
            Dim verifyresult, mxhost As String
            Dim reader As StreamReader
            ' "220" is the value returned if the request fails before a reply is read.
            verifyresult = "220"
            mxhost = ""

            mxhost = e.Result

            Try

                Dim request1 As HttpWebRequest
                request1 = DirectCast(WebRequest.Create(globalcheckurl & mailaddress & "&dnsserver=" & mxhost), HttpWebRequest)
                request1.Timeout = My.Settings.timeout * 1000


                response = DirectCast(request1.GetResponse(), HttpWebResponse)
                reader = New StreamReader(response.GetResponseStream())
                verifyresult = reader.ReadToEnd()

            Catch
                If response IsNot Nothing Then
                    response.Close()
                End If


            Finally
                If response IsNot Nothing Then

                    response.Close()
                End If
            End Try

            ' The result is the reply text and the MX host joined by a comma, for example
            ' "220,mx.example.com" when the request failed.
            e.Result = verifyresult & "," & mxhost

        End If

    End Sub



End Class
