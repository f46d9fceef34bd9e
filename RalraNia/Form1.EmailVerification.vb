' Starts an e-mail verification run over the rows of ListView1 and handles the buttons for saving,
' importing and exporting around it. verifyemail checks the trial limit and resets the shared
' tallies and domain and mail-server lists. It then picks a DNS server address and fetches a check
' URL if none is stored. Next it calls checksave, which asks for a file name, sets savefilename
' and valuefilename and writes the list out. After that it queues the first rows with markthread
' and passes the first address to BackgroundWorker7. savevalues later writes each row's result
' columns to the file at valuefilename, and most of the remaining click handlers only forward to a
' single import, export or check routine.
Imports System.Deployment.Application
Imports System.Deployment.Internal
Imports System.Threading
Imports System.IO
Imports System.Net.Sockets
Imports System.Net
Imports System.Windows.Forms
Imports RalraNia.SharedCode
Imports System.Runtime.InteropServices
Imports SortableListViewLib
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports System.Management
Imports Microsoft.Win32
Imports System.Security.Cryptography.X509Certificates


Partial Public Class Form1
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Both branches of the connection test run the same setup; the offline branch only adds a
    ''' Yes/No prompt first. An empty list does nothing. In the trial edition a total above 200
    ''' stops the run, so a total of 200 still goes on and 201 is refused.
    ''' </summary>
    Sub verifyemail()
        If CheckInetConnection("Connected to the Internet") Then
            If ListView1.Items.Count > 0 Then
                If Not My.Settings.Fullversion Then
                    If My.Settings.totalverification > 200 Then
                        MsgBox("You have reached your Trial Limit. Register the Software or Remove the Limit.")
                        Exit Sub
                    End If
                End If
                ' Shared run state is reset before any work: the cancel flag, the three result
                ' tallies and the two pairs of domain and mail-server lists, so figures from an
                ' earlier run don't mix into this one.
                cancelflag = False
                totalvalidaddress = 0
                totalinvalidaddress = 0
                totaltestunsuccessful = 0
                domainlist.Clear()
                mxlist.Clear()
                domainlist1.Clear()
                mxlist1.Clear()

                Dim temp As String
                ' With dnscheck set to "1", a non-empty dnsname setting is used as it stands.
                ' Otherwise, and whenever dnscheck holds anything else, the address comes from
                ' bal.getmanagedns.
                If My.Settings.dnscheck = "1" Then
                    If My.Settings.dnsname <> String.Empty Then
                        dnsaddr = My.Settings.dnsname
                    Else
                        ' Up to four attempts are made. The string "Nothing" marks a failed
                        ' lookup, and the first other result ends the loop. If all four fail,
                        ' dnsaddr keeps whatever it held before, and only an empty value brings
                        ' the message and the fixed backup address.
                        For x As Integer = 1 To 4
                            temp = bal.getmanagedns()
                            If temp <> "Nothing" Then
                                dnsaddr = temp
                                '''''DEFAULT NAMESERVER IS NOT SUPPORTING REVERSE DNS LU BECAUSE OF THAT I USE TO LOOK UP NEXT
                                If dnsaddr.StartsWith("192.168") Then
                                    dnsaddr = "205.152.37.23"
                                End If
                                Exit For
                            End If
                        Next
                        If dnsaddr = String.Empty Then
                            MsgBox("No DNS Configured. Backup DNS Used.")
                            dnsaddr = "205.152.37.23"
                        End If
                    End If
                Else
                    ' The same lookup as above, used when the custom DNS option is off.
                    For x As Integer = 1 To 4
                        temp = bal.getmanagedns()
                        If temp <> "Nothing" Then
                            dnsaddr = temp
                            '''''DEFAULT NAMESERVER IS NOT SUPPORTING REVERSE DNS LU BECAUSE OF THAT I USE TO LOOK UP NEXT
                            If dnsaddr.StartsWith("192.168") Then
                                dnsaddr = "205.152.37.23"
                            End If
                            Exit For
                        End If
                    Next
                    If dnsaddr = String.Empty Then
                        MsgBox("No DNS Configured. Backup DNS Used.")
                        dnsaddr = "205.152.37.23"
                    End If
                End If

                '''''INITIALIZE SCANNED TOTAL COUNT
                totallistcount = 0
                totallistcount1 = 0
                totallistcount2 = 0

                Dim firstaddress As String
                ''''DELETE TEXT IN THE WEBBROWSER
                WebBrowser1.DocumentText = String.Empty

                ' The first row's address is read here so it can be passed to the worker once the
                ' run is set up.
                firstaddress = ListView1.Items(0).Text
                disableall()
                fal.createrulesarray(Application.StartupPath)

                ButtonItem14.Text = "Checking Emails..."
                ' The full and trial editions keep separate check URLs, pageurl and freeserverurl,
                ' and each edition reads and writes only its own.
                If My.Settings.Fullversion Then
                    globalcheckurl = My.Settings.pageurl
                Else
                    globalcheckurl = My.Settings.freeserverurl
                End If
                ' A stored check URL shorter than 10 characters counts as unset. It is fetched
                ' from the web service, and if that fails the fixed service address is used.
                ' Either result is saved to the setting that this edition reads.
                If globalcheckurl.Length < 10 Then
                    Dim request1 As WebRequest
                    Dim response1 As WebResponse = Nothing
                    Try
                        request1 = HttpWebRequest.Create("http://www.verifier-service.example/keptvalue.html")
                        ' Timeout is in milliseconds, so the fetch waits at most 20 seconds.
                        request1.Timeout = 20000
                        response1 = request1.GetResponse()
                        Dim reader1 As New StreamReader(response1.GetResponseStream)
                        ' The whole response body, untrimmed, becomes the check URL.
                        globalcheckurl = reader1.ReadToEnd
                        reader1.Close()
                        response1.Close()
                    Catch
                        ' response1 is set only if GetResponse returned, so it needs closing here
                        ' only when the failure came while the body was being read.
                        If Not (response1 Is Nothing) Then
                            response1.Close()
                        End If
                        MsgBox("There is a problem with your internet connection or Our webservice is temporarily offline. It will be solved as soon as possible. Please try again in some minutes. We apologize for the inconvinience ")
                        globalcheckurl = "http://www.verifier-service.example/"
                    End Try
                    ' Once saved, a value of 10 or more characters makes later runs skip this
                    ' fetch. A shorter body from the service is saved too and fetched again next
                    ' time.
                    If My.Settings.Fullversion Then My.Settings.pageurl = globalcheckurl Else My.Settings.freeserverurl = globalcheckurl
                    My.Settings.Save()

                End If

                ' donotcheck takes the reverification setting; markthread reads it to leave rows
                ' already marked Deep Verified out of the queue.
                donotcheck = My.Settings.reverification
                ' checksave runs before the worker starts. It waits on the file-name prompt and
                ' writes the list out, so savefilename and valuefilename are set before any
                ' checking begins.
                checksave()

                ' Rows 0 to 4 are queued, or every row if there are five or fewer, before the
                ' first address goes to BackgroundWorker7.
                markthread(0)
                BackgroundWorker7.RunWorkerAsync(firstaddress)

            End If
        Else
            Dim webconn As DialogResult
            ' Answering No ends the sub with nothing reset. Answering Yes runs the same setup as
            ' the connected branch.
            webconn = MsgBox("You aren't connected to the Internet. Do you want to Proceed without checking whether E-Mail Address Exist? If yes you could also uncheck the Check E-Mail Address Exists under Verification Tab in Options Form.", MsgBoxStyle.YesNo)
            If webconn = DialogResult.Yes Then
                If ListView1.Items.Count > 0 Then
                    If Not My.Settings.Fullversion Then
                        If My.Settings.totalverification > 200 Then
                            MsgBox("You have reached your Trial Limit. Register the Software or Remove the Limit.")
                            Exit Sub
                        End If
                    End If
                    cancelflag = False
                    totalvalidaddress = 0
                    totalinvalidaddress = 0
                    totaltestunsuccessful = 0
                    domainlist.Clear()
                    mxlist.Clear()
                    domainlist1.Clear()
                    mxlist1.Clear()

                    Dim temp1 As String
                    ' The DNS choice follows the same rules as in the connected branch.
                    If My.Settings.dnscheck = "1" Then
                        If My.Settings.dnsname <> String.Empty Then
                            dnsaddr = My.Settings.dnsname
                        Else
                            For x As Integer = 1 To 4
                                temp1 = bal.getmanagedns()
                                If temp1 <> "Nothing" Then
                                    dnsaddr = temp1
                                    '''''DEFAULT NAMESERVER IS NOT SUPPORTING REVERSE DNS LU BECAUSE OF THAT I USE TO LOOK UP NEXT
                                    If dnsaddr.StartsWith("192.168") Then
                                        dnsaddr = "205.152.37.23"
                                    End If
                                    Exit For
                                End If
                            Next
                            If dnsaddr = String.Empty Then
                                MsgBox("No DNS Configured. Backup DNS Used.")
                                dnsaddr = "205.152.37.23"
                            End If
                        End If
                    Else
                        For x As Integer = 1 To 4
                            temp1 = bal.getmanagedns()
                            If temp1 <> "Nothing" Then
                                dnsaddr = temp1
                                '''''DEFAULT NAMESERVER IS NOT SUPPORTING REVERSE DNS LU BECAUSE OF THAT I USE TO LOOK UP NEXT
                                If dnsaddr.StartsWith("192.168") Then
                                    dnsaddr = "205.152.37.23"
                                End If
                                Exit For
                            End If
                        Next
                        If dnsaddr = String.Empty Then
                            MsgBox("No DNS Configured. Backup DNS Used.")
                            dnsaddr = "205.152.37.23"
                        End If
                    End If

                    '''''INITIALIZE SCANNED TOTAL COUNT
                    totallistcount = 0
                    totallistcount1 = 0
                    totallistcount2 = 0

                    Dim firstaddress As String
                    ''''DELETE TEXT IN THE WEBBROWSER
                    WebBrowser1.DocumentText = String.Empty

                    firstaddress = ListView1.Items(0).Text
                    disableall()
                    fal.createrulesarray(Application.StartupPath)

                    ButtonItem14.Text = "Checking Emails..."
                    If My.Settings.Fullversion Then
                        globalcheckurl = My.Settings.pageurl
                    Else
                        globalcheckurl = My.Settings.freeserverurl
                    End If
                    ' The check URL is fetched and saved by the same rule as in the connected
                    ' branch.
                    If globalcheckurl.Length < 10 Then
                        Dim request1 As WebRequest
                        Dim response1 As WebResponse = Nothing
                        Try
                            request1 = HttpWebRequest.Create("http://www.verifier-service.example/keptvalue.html")
                            request1.Timeout = 20000
                            response1 = request1.GetResponse()
                            Dim reader1 As New StreamReader(response1.GetResponseStream)
                            globalcheckurl = reader1.ReadToEnd
                            reader1.Close()
                            response1.Close()
                        Catch
                            If Not (response1 Is Nothing) Then
                                response1.Close()
                            End If
                            MsgBox("There is a problem with your internet connection or Our webservice is temporarily offline. It will be solved as soon as possible. Please try again in some minutes. We apologize for the inconvinience ")
                            globalcheckurl = "http://www.verifier-service.example/"
                        End Try
                        If My.Settings.Fullversion Then My.Settings.pageurl = globalcheckurl Else My.Settings.freeserverurl = globalcheckurl
                        My.Settings.Save()


                    End If

                    donotcheck = My.Settings.reverification
                    checksave()

                    ' As in the connected branch, the first rows are queued and the first address
                    ' is handed to BackgroundWorker7.
                    markthread(0)
                    BackgroundWorker7.RunWorkerAsync(firstaddress)

                End If
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks up to five rows, starting at id, as Queued in column 3 and colors them sky blue. Rows
    ''' already Queued are left alone, and rows showing "Processing." are skipped so a row in
    ''' progress keeps its status. Example: with 12 rows and id 8, the test 12 &gt; 12 fails, so the
    ''' Else loop marks rows 8 to 11.
    ''' </summary>
    Sub markthread(ByVal id As Integer)

        If ListView1.Items.Count > id + 4 Then
            For x As Integer = id To id + 4

                ' With donotcheck on, a row whose column 5 reads "Deep Verified" is skipped. A row
                ' with five or fewer columns has no column 5 and gets the normal Queued handling.
                If donotcheck Then
                    If ListView1.Items(x).SubItems.Count > 5 Then
                        If ListView1.Items(x).SubItems(5).Text = "Deep Verified" Then
                            Continue For
                        Else
                            ' Reading column 3 throws when the row has fewer than four columns.
                            ' The Catch then appends "Queued" as a new column, which lands at
                            ' index 3 only when the row had exactly three.
                            Try
                                If ListView1.Items(x).SubItems(3).Text <> "Queued" Then
                                    If ListView1.Items(x).SubItems(3).Text = "Processing." Then
                                        Continue For
                                    Else
                                        ListView1.Items(x).SubItems(3).Text = "Queued"
                                        ListView1.Items(x).ForeColor = Color.SkyBlue
                                    End If
                                End If
                            Catch
                                ListView1.Items(x).SubItems.Add("Queued")
                                ListView1.Items(x).ForeColor = Color.SkyBlue
                            End Try
                        End If
                    Else
                        Try
                            If ListView1.Items(x).SubItems(3).Text <> "Queued" Then
                                If ListView1.Items(x).SubItems(3).Text = "Processing." Then
                                    Continue For
                                Else
                                    ListView1.Items(x).SubItems(3).Text = "Queued"
                                    ListView1.Items(x).ForeColor = Color.SkyBlue
                                End If
                            End If
                        Catch
                            ListView1.Items(x).SubItems.Add("Queued")
                            ListView1.Items(x).ForeColor = Color.SkyBlue
                        End Try
                    End If
                Else
                    ' Without donotcheck, every row in the window gets the same Queued handling,
                    ' whatever its column 5 holds.
                    Try
                        If ListView1.Items(x).SubItems(3).Text <> "Queued" Then
                            If ListView1.Items(x).SubItems(3).Text = "Processing." Then
                                Continue For
                            Else
                                ListView1.Items(x).SubItems(3).Text = "Queued"
                                ListView1.Items(x).ForeColor = Color.SkyBlue
                            End If
                        End If
                    Catch
                        ListView1.Items(x).SubItems.Add("Queued")
                        ListView1.Items(x).ForeColor = Color.SkyBlue
                    End Try
                End If

            Next
        Else
            ' Fewer than five rows remain from id, so the same rules apply up to the last row.
            ' When id equals the row count, the loop runs zero times.
            For x As Integer = id To ListView1.Items.Count - 1

                If donotcheck Then
                    If ListView1.Items(x).SubItems.Count > 5 Then
                        If ListView1.Items(x).SubItems(5).Text = "Deep Verified" Then
                            Continue For
                        Else
                            Try
                                If ListView1.Items(x).SubItems(3).Text <> "Queued" Then
                                    If ListView1.Items(x).SubItems(3).Text = "Processing." Then
                                        Continue For
                                    Else
                                        ListView1.Items(x).SubItems(3).Text = "Queued"
                                        ListView1.Items(x).ForeColor = Color.SkyBlue
                                    End If
                                End If
                            Catch
                                ListView1.Items(x).SubItems.Add("Queued")
                                ListView1.Items(x).ForeColor = Color.SkyBlue
                            End Try
                        End If
                    Else
                        Try
                            If ListView1.Items(x).SubItems(3).Text <> "Queued" Then
                                If ListView1.Items(x).SubItems(3).Text = "Processing." Then
                                    Continue For
                                Else
                                    ListView1.Items(x).SubItems(3).Text = "Queued"
                                    ListView1.Items(x).ForeColor = Color.SkyBlue
                                End If
                            End If
                        Catch
                            ListView1.Items(x).SubItems.Add("Queued")
                            ListView1.Items(x).ForeColor = Color.SkyBlue
                        End Try
                    End If
                Else
                    Try
                        If ListView1.Items(x).SubItems(3).Text <> "Queued" Then
                            If ListView1.Items(x).SubItems(3).Text = "Processing." Then
                                Continue For
                            Else
                                ListView1.Items(x).SubItems(3).Text = "Queued"
                                ListView1.Items(x).ForeColor = Color.SkyBlue
                            End If
                        End If
                    Catch
                        ListView1.Items(x).SubItems.Add("Queued")
                        ListView1.Items(x).ForeColor = Color.SkyBlue
                    End Try
                End If

            Next
        End If

    End Sub

    ''' <summary>
    ''' Asks for a save name, turns it into two paths under the Saved folder and writes the list
    ''' there. The prompt offers the last name typed in this session, or else a name built from
    ''' today's date.
    ''' </summary>
    Sub checksave()
        Dim knownfilename As String
        '''''HERE THE THING IS WHEN I SAVE THE FIRST TIME REMEMBER IT FOR SUBSEQUENT SAVES - BECAUSE USER DEVERIFIES AND DEEP VERIFIES MULTIPLE TIMES 'SAVE' LOOKS STUPID
        Dim tempfilename As String = String.Empty
        If enteredfilename.Length > 0 Then
            knownfilename = enteredfilename
        Else
            ' Slashes in the short date become spaces so the default name holds no path
            ' separators.
            knownfilename = "Validated - " + DateTime.Today.ToShortDateString.Replace("/", " ")
        End If
        Dim filedelete As DialogResult
        Do
            ' The loop repeats until a usable name is given. An empty entry prompts again, and
            ' that includes Cancel, which InputBox reports as an empty string. Answering No to
            ' overwrite also prompts again.
            tempfilename = InputBox("Please enter a File Name to Save the Results. Default file name has been set to " & Chr(34) & "Validated - Current Date.Txt" & Chr(34) & vbCrLf & "The Below File Types Are Supported." & vbCrLf & ".TXT - Text, .CSV - Comma Seperated, .XLS - Excel, .RTF - Rich Text, .HTM - Web Page", "Save Results", knownfilename, -1, -1)
            If tempfilename.Length > 0 Then
                ' The name is kept as typed, before the folder and extension are added, so the
                ' next prompt offers the same plain name.
                enteredfilename = tempfilename
                valuefilename = realvaluefilename(tempfilename)
                tempfilename = realfilename(tempfilename)
                ' Only the .hsh list file is tested for existence. On Yes, it and any matching
                ' value file are deleted before saving.
                If File.Exists(tempfilename) Then
                    filedelete = MsgBox("The File Already Exists. Select 'Yes' to Overwrite Else 'No'", MsgBoxStyle.YesNo)
                    If filedelete = Windows.Forms.DialogResult.Yes Then
                        File.Delete(tempfilename)
                        If File.Exists(valuefilename) Then
                            File.Delete(valuefilename)
                        End If
                        Exit Do
                    End If
                Else
                    Exit Do
                End If
            End If
        Loop
        ' After the loop, tempfilename holds the full .hsh path, not the typed name.
        savefilename = tempfilename

        ' The list goes to the .hsh path, and valuefilename gets its own file, the one savevalues
        ' later writes row results to.
        ListView1.savetofile(savefilename)
        ListView1.createsavetofilevalue(valuefilename)
    End Sub

    ''' <summary>
    ''' Called where a run that began with checksave ends: each row's result columns (status, mail
    ''' server, check type) go to the value file as one comma-separated line, in row order, as
    ''' loadthreadopenfile splits them. A row with no result gets an empty line.
    ''' </summary>
    Sub savevalues()
        Dim values As String
        For i As Integer = 0 To ListView1.Items.Count - 1
            values = String.Empty
            ' Columns from index 3 onward are joined with commas. For example, columns 3 to 5
            ' reading Valid, mailhost and Deep Verified give "Valid,mailhost,Deep Verified".
            For j As Integer = 3 To ListView1.Items(i).SubItems.Count - 1
                If j > 3 Then values = values & ","
                values = values & ListView1.Items(i).SubItems(j).Text
            Next
            ' insertvalue is called once per row, in row order, with the valuefilename that
            ' checksave set.
            ListView1.insertvalue(valuefilename, values)
        Next
    End Sub

    ''' <summary>
    ''' Builds the list-file path from the program folder, a Saved subfolder, the typed name and
    ''' .hsh. The trailing-backslash test avoids a doubled separator: a folder C:\App and the name
    ''' results give C:\App\Saved\results.hsh. A typed extension is kept, so results.txt becomes
    ''' results.txt.hsh.
    ''' </summary>
    Private Function realfilename(ByVal filename As String) As String
        Dim str As String
        str = My.Application.Info.DirectoryPath
        If str.Substring(str.Length - 1) <> "\" Then
            str = str & "\"
        End If
        str = str & "Saved\" + filename + ".hsh"
        Return str
    End Function

    ''' <summary>
    ''' Uses the same folder rule as realfilename, with value.txt appended straight to the name, so
    ''' results becomes C:\App\Saved\resultsvalue.txt.
    ''' </summary>
    Private Function realvaluefilename(ByVal filename As String) As String
        Dim str As String
        str = My.Application.Info.DirectoryPath
        If str.Substring(str.Length - 1) <> "\" Then
            str = str & "\"
        End If
        str = str & "Saved\" + filename + "value.txt"
        Return str
    End Function

    ''' <summary>
    ''' Each of these buttons calls one routine, and any setup happens inside that routine.
    ''' </summary>
    Private Sub ButtonItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem22.Click
        checkdomainname()
    End Sub

    Private Sub ButtonItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem23.Click
        verifysyntax()
    End Sub

    ''' <summary>
    ''' In the trial edition the button only offers to open the registration page in the default
    ''' browser. In the full edition, the text returned by ListView1.returnselected is put on the
    ''' clipboard.
    ''' </summary>
    Private Sub ButtonItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem16.Click
        If Not My.Settings.Fullversion Then
            Dim msgreturn As MsgBoxResult
            msgreturn = MsgBox("Do you want to Register the Product to Start the Full Verfications and Get the Web Page revealing addresses", MsgBoxStyle.YesNo)
            If msgreturn = vbYes Then
                Process.Start("http://www.verifier-service.example/email_verifier.html")
            Else
                Exit Sub
            End If
        Else
            Dim savedata As String

            savedata = ListView1.returnselected()
            Clipboard.SetText(savedata)
            MsgBox("Data's been copied to the Clipboard")
        End If
    End Sub

    ''' <summary>
    ''' Two buttons open the same text import; the others pick CSV or Excel.
    ''' </summary>
    Private Sub ButtonItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem17.Click
        importtext()
    End Sub
    Private Sub ButtonItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem38.Click
        importtext()
    End Sub
    Private Sub ButtonItem39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem39.Click
        importcsv()
    End Sub
    Private Sub ButtonItem40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem40.Click
        importexcel()
    End Sub

    ''' <summary>
    ''' Controls are disabled and cancelflag is cleared, as verifyemail does before its run, and
    ''' then BackgroundWorker6 starts with no argument.
    ''' </summary>
    Private Sub ButtonItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem41.Click
        disableall()
        cancelflag = False
        BackgroundWorker6.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Two buttons share the text export; the others write CSV, Excel, RTF or HTML.
    ''' </summary>
    Private Sub ButtonItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem18.Click
        savetext()
    End Sub
    Private Sub ButtonItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem42.Click
        savetext()
    End Sub
    Private Sub ButtonItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem43.Click
        savecsv()
    End Sub
    Private Sub ButtonItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem44.Click
        saveexcel()
    End Sub
    Private Sub ButtonItem45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem45.Click
        savertf()
    End Sub
    Private Sub ButtonItem46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem46.Click
        savehtml()
    End Sub
End Class
