' Handles the form's save, import and duplicate-removal commands, and the background lookup of
' mail servers for a batch of addresses. Every save routine follows the same sequence: the shared
' save dialog picks a path, an existing file needs a Yes before it is overwritten, and the
' SaveOption dialog sets saveoptionvalue and four check boxes. Only after that is the old file
' deleted and the list view's own writer called. Imports put the list back in its default sort,
' read the chosen file, record the path with addtomrf and recount with calculatetotal. Long jobs
' run on background workers after disableall, and BackgroundWorker1 turns a comma-separated
' address string into one mail-server result per address, caching each looked-up domain in the
' parallel lists domainlist and mxlist.
Imports System.Windows.Forms
Imports System.Threading
Imports System.IO
Imports System.Net
Imports System.Net.Sockets.TcpClient
Imports System.Net.Sockets.SocketFlags
Imports System.Net.Sockets
Imports Bdev.Net.Dns
Imports SortableListViewLib
Partial Public Class Form1
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' When Fullversion is off, a Yes answer opens the purchase page in the default handler with
    ''' orderid appended to the address; with the full version the wizard is shown modally instead.
    ''' </summary>
    Private Sub ButtonItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem20.Click
        If My.MySettings.Default.Fullversion = False Then
            Dim test As Microsoft.VisualBasic.MsgBoxResult
            test = MsgBox(CULTURE_CLICK_HERE_TO_BUY_FULL_VERSION, MsgBoxStyle.YesNo)
            If test = MsgBoxResult.Yes Then
                Process.Start("http://shareit.com/purchase.html?sdcaffid=AFFILIATE_ID&sdcpaytp=TO&sdcpid=PUBLISHER_ID&prodid=PRODUCT_ID&sdcback=http%3A%2F%2Fwww%2Eshop%2Eexample%2FMailVerifier%2Ehtm" & My.MySettings.Default.orderid)
            End If
        Else
            wizard.ShowDialog()
        End If

    End Sub

    Private Sub ButtonItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem15.Click
        Call performremoveduplicatesperprocess()
    End Sub
    ''' <summary>
    ''' Clears cancelflag first so a stop request from an earlier run does not end this one.
    ''' </summary>
    Public Sub performremoveduplicatesperprocess()
        cancelflag = False
        Dim strarray As New ArrayList
        Dim i As Integer

        ' The item texts are copied on the UI thread, so the worker gets a snapshot as its
        ' argument instead of reading ListView1 from its own thread.
        For i = 0 To ListView1.Items.Count - 1
            strarray.Add(ListView1.Items.Item(i).Text)
        Next

        ' The button caption switches to the stop text, and disableall locks the other controls
        ' while BackgroundWorker2 runs.
        ButtonItem14.Text = CULTURE_STOP
        disableall()
        BackgroundWorker2.RunWorkerAsync(strarray)
    End Sub
    ''' <summary>
    ''' Does nothing for an empty list; title, name and filter are reset on each call because
    ''' SaveFileDialog1 is shared by every format.
    ''' </summary>
    Public Sub savetext()
        If ListView1.Items.Count > 0 Then
            SaveFileDialog1.Title = CULTURE_SAVE_VALID_EMAIL_AS_TXT_FILE
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.Filter = CULTURE_TEXT_FILE_Txt_TXT_ALL_FILES_
            SaveFileDialog1.ShowDialog()
            ' A cancelled dialog leaves FileName empty, which ends the routine here.
            If SaveFileDialog1.FileName <> "" Then
                If File.Exists(SaveFileDialog1.FileName) Then
                    Dim test As Microsoft.VisualBasic.MsgBoxResult
                    test = MsgBox(CULTURE_DO_YOU_WANT_TO_SOVERWRITE_THIS_FILE, MsgBoxStyle.YesNo)
                    ' The old file is deleted only when the options dialog goes on to save, so
                    ' a cancel there keeps it.
                    If test <> MsgBoxResult.Yes Then
                        GoTo SkipSave
                    End If
                End If
                ' SaveOption opens modally with this form as owner, and only a saveoptionvalue of
                ' 1 goes on to write; any other value leaves the disk untouched.
                SaveOption.ShowDialog(Me)
                If saveoptionvalue = 1 Then
                    ' File.Delete does not fail when the path does not exist yet, so new files and
                    ' replaced files take the same path.
                    File.Delete(SaveFileDialog1.FileName)
                    ' The four check box states are passed in order; what each one changes is
                    ' decided by savevalidastext.
                    ListView1.savevalidastext(SaveFileDialog1.FileName, SaveOption.CheckBox1.Checked, SaveOption.CheckBox2.Checked, SaveOption.CheckBox3.Checked, SaveOption.CheckBox4.Checked)
                    MsgBox(CULTURE_SUCCESSFULLY_SAVE_INTO_FILE & SaveFileDialog1.FileName)
                End If
            End If
        End If
SkipSave:
    End Sub
    ''' <summary>
    ''' Same flow as savetext, with the CSV title and filter and savevalidascsv as the writer.
    ''' </summary>
    Public Sub savecsv()
        If ListView1.Items.Count > 0 Then
            SaveFileDialog1.Title = CULTURE_SAVE_VALID_EMAIL_AS_CSV_FILE
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.Filter = CULTURE_CSV_FILE_Csv_CSV_ALL_FILES_
            SaveFileDialog1.ShowDialog()

            If SaveFileDialog1.FileName <> "" Then
                If File.Exists(SaveFileDialog1.FileName) Then
                    Dim test As Microsoft.VisualBasic.MsgBoxResult
                    test = MsgBox(CULTURE_DO_YOU_WANT_TO_SOVERWRITE_THIS_FILE1, MsgBoxStyle.YesNo)
                    If test <> MsgBoxResult.Yes Then
                        GoTo SkipSave
                    End If
                End If
                SaveOption.ShowDialog(Me)
                If saveoptionvalue = 1 Then
                    File.Delete(SaveFileDialog1.FileName)
                    ListView1.savevalidascsv(SaveFileDialog1.FileName, SaveOption.CheckBox1.Checked, SaveOption.CheckBox2.Checked, SaveOption.CheckBox3.Checked, SaveOption.CheckBox4.Checked)
                    MsgBox(CULTURE_SUCCESSFULLY_SAVE_INTO1 & SaveFileDialog1.FileName)
                End If
            End If
        End If
SkipSave:
    End Sub
    ''' <summary>
    ''' Same flow as savetext, with the Excel title and filter and savevalidasexcel as the writer.
    ''' </summary>
    Public Sub saveexcel()
        If ListView1.Items.Count > 0 Then
            SaveFileDialog1.Title = CULTURE_SAVE_VALID_EMAIL1
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.Filter = CULTURE_EXCEL_FILE_Xls_XLS_ALL_FILES_
            SaveFileDialog1.ShowDialog()

            If SaveFileDialog1.FileName <> "" Then
                If File.Exists(SaveFileDialog1.FileName) Then
                    Dim test As Microsoft.VisualBasic.MsgBoxResult
                    test = MsgBox(CULTURE_DO_YOU_WANT_TO_SOVERWRITE_THIS_FILE2, MsgBoxStyle.YesNo)
                    If test <> MsgBoxResult.Yes Then
                        GoTo SkipSave
                    End If
                End If
                SaveOption.ShowDialog(Me)
                If saveoptionvalue = 1 Then
                    File.Delete(SaveFileDialog1.FileName)
                    ListView1.savevalidasexcel(SaveFileDialog1.FileName, SaveOption.CheckBox1.Checked, SaveOption.CheckBox2.Checked, SaveOption.CheckBox3.Checked, SaveOption.CheckBox4.Checked)

                    MsgBox(CULTURE_SUCCESSFULLY_SAVE_INTO2 & SaveFileDialog1.FileName)
                End If
            End If
        End If
SkipSave:
    End Sub
    ''' <summary>
    ''' Same flow as savetext, with the RTF title and filter and savevalidasrtf as the writer.
    ''' </summary>
    Public Sub savertf()
        If ListView1.Items.Count > 0 Then
            SaveFileDialog1.Title = CULTURE_SAVE_VALID_EMAIL2
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.Filter = CULTURE_RICH_TEXT_FORMAT_rtf_RTF_ALL_FILES_
            SaveFileDialog1.ShowDialog()

            If SaveFileDialog1.FileName <> "" Then
                If File.Exists(SaveFileDialog1.FileName) Then
                    Dim test As Microsoft.VisualBasic.MsgBoxResult
                    test = MsgBox(CULTURE_DO_YOU_WANT_TO_SOVERWRITE_THIS_FILE3, MsgBoxStyle.YesNo)
                    If test <> MsgBoxResult.Yes Then
                        GoTo SkipSave
                    End If
                End If
                SaveOption.ShowDialog(Me)
                If saveoptionvalue = 1 Then
                    File.Delete(SaveFileDialog1.FileName)
                    ListView1.savevalidasrtf(SaveFileDialog1.FileName, SaveOption.CheckBox1.Checked, SaveOption.CheckBox2.Checked, SaveOption.CheckBox3.Checked, SaveOption.CheckBox4.Checked)

                    MsgBox(CULTURE_SUCCESSFULLY_SAVE_INTO3 & SaveFileDialog1.FileName)
                End If
            End If
        End If
SkipSave:
    End Sub
    ''' <summary>
    ''' Same flow as savetext, with the HTML title and filter and savevalidashtml as the writer.
    ''' </summary>
    Public Sub savehtml()
        If ListView1.Items.Count > 0 Then
            SaveFileDialog1.Title = CULTURE_SAVE_VALID_EMAIL3
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.Filter = CULTURE_HYPER_TEXT_MARKUP_LANGUAGE_htm_HTM_ALL_FILES_
            SaveFileDialog1.ShowDialog()
            If SaveFileDialog1.FileName <> "" Then
                If File.Exists(SaveFileDialog1.FileName) Then
                    Dim test As Microsoft.VisualBasic.MsgBoxResult
                    test = MsgBox(CULTURE_DO_YOU_WANT_TO_SOVERWRITE_THIS_FILE4, MsgBoxStyle.YesNo)
                    If test <> MsgBoxResult.Yes Then
                        GoTo SkipSave
                    End If
                End If
                SaveOption.ShowDialog(Me)
                If saveoptionvalue = 1 Then
                    File.Delete(SaveFileDialog1.FileName)
                    ListView1.savevalidashtml(SaveFileDialog1.FileName, SaveOption.CheckBox1.Checked, SaveOption.CheckBox2.Checked, SaveOption.CheckBox3.Checked, SaveOption.CheckBox4.Checked)

                    MsgBox(CULTURE_SUCCESSFULLY_SAVE_INTO4 & SaveFileDialog1.FileName)
                End If
            End If
        End If
SkipSave:
    End Sub
    Public Sub importtext()
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = CULTURE_TEXT_FILE_Txt_TXT_ALL_FILES_1

        OpenFileDialog1.ShowDialog()

        If OpenFileDialog1.FileName <> "" Then
            ' The list is returned to SortDefault and re-sorted before the file's rows are added.
            ListView1.SortStyle = SortableListView.SortStyles.SortDefault
            ListView1.Sort()
            openfromtextfile(OpenFileDialog1.FileName)
        End If
        ' These two calls run after the If block whether or not a file was chosen.
        addtomrf(OpenFileDialog1.FileName)
        calculatetotal()

    End Sub
    Public Sub importcsv()
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = CULTURE_CSV_FILE_Csv_CSV_ALL_FILES_1

        OpenFileDialog1.ShowDialog()

        If OpenFileDialog1.FileName <> "" Then
            ListView1.SortStyle = SortableListView.SortStyles.SortDefault
            ListView1.Sort()
            importcsvfile(OpenFileDialog1.FileName)
        End If

        addtomrf(OpenFileDialog1.FileName)
        calculatetotal()

    End Sub
    Public Sub importexcel()
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = CULTURE_EXCEL_FILE_Xls_XLS_ALL_FILES_1

        OpenFileDialog1.ShowDialog()

        If OpenFileDialog1.FileName <> "" Then
            ListView1.SortStyle = SortableListView.SortStyles.SortDefault
            ListView1.Sort()
            ' The Excel read runs on BackgroundWorker5 with the path as its argument, so this
            ' method returns without waiting for the import.
            BackgroundWorker5.RunWorkerAsync(OpenFileDialog1.FileName)

        End If
        addtomrf(OpenFileDialog1.FileName)
        calculatetotal()

    End Sub
    ''' <summary>
    ''' Reads the workbook through fal and hands its column values to BackgroundWorker4 as one
    ''' comma-separated string; every runtime error jumps to ErrorHandler.
    ''' </summary>
    Public Sub importexcel(ByVal filename As String)
        Dim strtempemail As String
        Dim tempdatarow As DataRow
        On Error GoTo ErrorHandler
        cancelflag = False
        disableall()
        Dim dt As New DataTable
        ' fal.filename must be set before importfromexcelfile is read, because the file name is
        ' not passed to that call.
        fal.filename = filename
        dt = fal.importfromexcelfile
        strtempemail = String.Empty
        ' Each row adds a comma and then its value, so rows "a" and "b" give ",a,b"; the
        ' Substring(1) below removes the leading comma and leaves "a,b".
        For Each tempdatarow In dt.Rows
            strtempemail = strtempemail & "," & tempdatarow.Item(CULTURE_COLUMNA).ToString()
        Next
        ' With zero rows the string is empty, so Substring(1) raises and control passes to
        ' ErrorHandler, which re-enables the controls.
        strtempemail = strtempemail.Substring(1)
        BackgroundWorker4.RunWorkerAsync(strtempemail)
        ' Clearing the table is possible here because the worker was given the finished string,
        ' not the DataTable.
        dt.Clear()
        dt = Nothing
        Exit Sub
ErrorHandler:
        enableall()
        ' Restores the caption that is switched to the stop text while work runs.
        ButtonItem14.Text = CULTURE_VALIDATE_MAIL

        ' Error 13 (type mismatch) ends the routine silently, while every other error is shown
        ' with its description and number.
        If Err.Number = 13 Then

        Else
            MsgBox(Err.Description & CULTURE_STRANGE_ERROR_OCCUR & Err.Number)
        End If

    End Sub
    ''' <summary>
    ''' Runs on a worker thread; e.Argument is a comma-separated address string, and e.Result
    ''' becomes an ArrayList holding one mail-server result per piece, in input order.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        firstdomainresult = CULTURE_STRING_01
        Dim resultstring As String
        resultstring = String.Empty

        Dim strvalue As String = e.Argument
        ' Cancellation is checked only here, so once the loop has started it runs to the end.
        If worker.CancellationPending Then
            e.Cancel = True
        Else
            Dim strarraylist As New ArrayList
            Dim mxrecordarraylist As New ArrayList
            'get email, validate it
            For Each strsingleemail As String In strvalue.Split(",")

                strarraylist.Add(strsingleemail)
                If bal.IsValidEmailAddress(strsingleemail) = True Then
                    Dim strdomain As String
                    ' Element 1 of the split is the text after the first @, up to any second one.
                    strdomain = strsingleemail.Split("@")(1)
                    ' Lookups go to the session cache first, then to the known-domain table, and
                    ' only then to the network; IndexOf works only while each pair of lists stays
                    ' aligned index for index.
                    If Me.domainlist.Contains(strdomain) = True Then
                        Dim domainindex As Integer
                        domainindex = Me.domainlist.IndexOf(strdomain)
                        mxrecordarraylist.Add(Me.mxlist(domainindex))
                    ElseIf Me.knowndomainlist.Contains(strdomain) Then
                        Dim knowndomainindex As Integer
                        knowndomainindex = Me.knowndomainlist.IndexOf(strdomain)
                        mxrecordarraylist.Add(Me.knownmxname(knowndomainindex))
                    Else
                        'add mx record to mxrecordlist
                        Dim strmxrecord As String
                        ' When serverurl is off, the MX record is resolved by DNS through dnsaddr;
                        ' when it is on, a remote checking URL is queried over HTTP instead.
                        If My.MySettings.Default.serverurl = False Then
                            strmxrecord = Me.getmxrecord(strsingleemail.Split("@")(1), dnsaddr)
                        Else
                            Dim strresult As String
                            Dim objhttprequest As HttpWebRequest
                            Dim objhttpresponse As HttpWebResponse
                            Dim stremailserver As String
                            Dim objstreamreader As StreamReader

                            objhttpresponse = Nothing
                            strresult = CULTURE_BLANK

                            ' The placeholder in globalcheckurl is replaced, and the address is
                            ' appended to the end of the resulting URL.
                            stremailserver = globalcheckurl.Replace(CULTURE_VALIDEMAIL_SERVER_AUTO_APPEND_EMAIL_TO_URL, CULTURE_VALIDEMAIL_SERVER_APPEND_EMAIL)

                            Try
                                ' create new httpwebrequest
                                objhttprequest = WebRequest.Create(stremailserver & strsingleemail)
                                ' The timeout setting is in seconds, while HttpWebRequest.Timeout
                                ' is in milliseconds, so a setting of 10 gives 10000.
                                objhttprequest.Timeout = My.MySettings.Default.timeout * 1000

                                'get response from request.getresponse
                                objhttpresponse = objhttprequest.GetResponse

                                objstreamreader = New StreamReader(objhttpresponse.GetResponseStream)
                                strresult = objstreamreader.ReadToEnd()
                            Catch limiterror As Exception
                                ' A failed request leaves strresult at CULTURE_BLANK; the
                                ' response, if one arrived, is closed here and again in Finally.
                                If Not objhttpresponse Is Nothing Then
                                    objhttpresponse.Close()
                                End If
                            Finally
                                If Not objhttpresponse Is Nothing Then
                                    objhttpresponse.Close()
                                End If

                            End Try

                            Try
                                ' Keeps the text before the CULTURE_VERIFYER marker, so "abc" +
                                ' marker + "xyz" gives "abc"; when the marker is missing, IndexOf
                                ' returns -1, Substring raises, and the result becomes
                                ' CULTURE_ERRORSERVER.
                                strresult = strresult.Substring(0, strresult.IndexOf(CULTURE_VERIFYER))
                            Catch ex As Exception
                                strresult = CULTURE_ERRORSERVER
                            End Try

                            strmxrecord = strresult
                        End If

                        ' Every lookup result is cached under its domain, including server errors.
                        ' A CULTURE_STRING_02 result is reported as CULTURE_INVALID_DOMAIN_NAME
                        ' for this address but cached as CULTURE_UNKNOWN_DOMAIN, so later
                        ' addresses at that domain get the cached text.
                        If strmxrecord <> CULTURE_STRING_02 Then
                            mxrecordarraylist.Add(strmxrecord)
                            Me.domainlist.Add(strdomain)
                            Me.mxlist.Add(strmxrecord)
                        Else
                            mxrecordarraylist.Add(CULTURE_INVALID_DOMAIN_NAME)
                            Me.domainlist.Add(strdomain)
                            Me.mxlist.Add(CULTURE_UNKNOWN_DOMAIN)
                        End If

                    End If
                Else
                    ' Invalid addresses still add an entry, which keeps the result list the same
                    ' length as the input, but they are not cached.
                    mxrecordarraylist.Add(CULTURE_INVALID_EMAIL)
                End If
            Next

            ' mxrecordarraylist holds exactly one entry for each comma-separated piece, in the
            ' same order as the input.
            e.Result = mxrecordarraylist
        End If
    End Sub

End Class
