' Starts email verification for the rows in ListView1 and handles the ribbon buttons for sorting,
' help, registration, settings and shop links. checkdomainname first makes sure a check URL is
' stored for the current edition, downloading it once if needed. It then chooses a DNS server
' address, resets the shared counters and clears domainlist, mxlist, domainlist1 and mxlist1. Next
' it marks the first batch of rows as being checked and passes the batch's addresses, joined into
' one string, to BackgroundWorker1. Because RunWorkerAsync is called with no busy check, a second
' start while the worker runs raises InvalidOperationException. The other handlers call other
' Form1 members or re-sort ListView1, and column-4 sorting is limited to the full edition.
#Region "Imports"

Imports System.Net.Sockets
Imports System.IO
Imports System.Net
Imports System.Management
Imports RalraNia.Setting
Imports System.Net.Mail
Imports RalraNia.AboutBox1
Imports Bdev.Net.Dns
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.ComponentModel
Imports Microsoft.Win32

#End Region

Partial Public Class Form1
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "All Variables"

#End Region

#Region "Load Emails From all Elements"
    Public Sub checkdomainname()
        '**************  Define Most Parameters ***********************


        If My.Settings.Fullversion Then
            globalcheckurl = My.Settings.pageurl
        Else
            globalcheckurl = My.Settings.freeserverurl
        End If


        ' A URL shorter than 10 characters counts as unset and is fetched once from the update
        ' server. The result, or the fallback on failure, is saved to the setting that this
        ' edition reads. That makes the value long enough to skip this download on later runs.
        If globalcheckurl.Length < 10 Then
            Dim request As HttpWebRequest
            Dim response As HttpWebResponse = Nothing
            Dim reader As StreamReader
            Try
                ' The request gives up after 20000 ms (20 seconds). ReadToEnd keeps the whole
                ' response body as the URL, so any trailing newline in the page is kept too.
                request = DirectCast(WebRequest.Create("http://www.updates.example:4000/index.htm"), HttpWebRequest)
                request.Timeout = 20000
                response = DirectCast(request.GetResponse(), HttpWebResponse)
                reader = New StreamReader(response.GetResponseStream())
                globalcheckurl = reader.ReadToEnd()
                reader.Close()
                response.Close()


            Catch ex As Exception
                ' Any exception, a timeout included, lands here. The response is closed only if
                ' GetResponse returned one before the failure.
                If response IsNot Nothing Then
                    response.Close()
                End If
                MsgBox("Mail Server is down or Connection Fail")
                globalcheckurl = "invalidserver.example"
            End Try
            If My.Settings.Fullversion Then My.Settings.pageurl = globalcheckurl Else My.Settings.freeserverurl = globalcheckurl
            My.Settings.Save()
        End If

        ' Both branches below do the same setup. The offline one first asks the user, and in its
        ' automatic DNS path it also rejects an empty address.
        If CheckInetConnection("www.google.com") = True Then
            ' With an empty list nothing is reset and the worker is not started.
            If ListView1.Items.Count > 0 Then
                Dim k As Integer

                Dim str As String
                Dim k2 As Integer
                Dim k3 As Integer
                Dim str2 As String


                cancelflag = False
                totalvalidaddress = 0
                totalinvalidaddress = 0

                domainlist.Clear()
                mxlist.Clear()

                domainlist1.Clear()
                mxlist1.Clear()

                cancelflag = False

                ' A dnscheck value of "1" with a non-empty dnsname uses the configured server
                ' unchanged. Otherwise the address comes from bal.getmanagedns.
                If My.Settings.dnscheck = "1" Then
                    If My.Settings.dnsname <> String.Empty Then
                        dnsaddr = My.Settings.dnsname

                    Else

                        For k = 1 To 4
                            str = bal.getmanagedns

                            If str <> "127.0.0.1" Then
                                dnsaddr = str
                                If Not dnsaddr.StartsWith("0.0.0.0") Then
                                    Exit For
                                Else
                                    dnsaddr = "127.0.0.1"
                                    Exit For
                                End If

                            End If

                        Next
                        If dnsaddr = String.Empty Then
                            MsgBox("No Valid DNS Foud")
                            dnsaddr = "8.8.8.8"
                        End If

                    End If
                Else
                    ' In this path an empty result passes the filter, is assigned and ends the
                    ' loop, and the empty check below then turns it into 8.8.8.8.
                    For k = 1 To 4
                        str = bal.getmanagedns

                        If str <> "127.0.0.1" Then
                            dnsaddr = str
                            If Not dnsaddr.StartsWith("0.0.0.0") Then
                                Exit For
                            Else
                                dnsaddr = "127.0.0.1"
                                Exit For
                            End If

                        End If

                    Next
                    If dnsaddr = String.Empty Then
                        MsgBox("No Valid DNS Foud")
                        dnsaddr = "8.8.8.8"
                    End If

                End If


                totallistcount = 0
                totallistcount1 = 0
                totallistcount2 = 1

                disableall()

                ' donotcheck is read once per start, so it stays fixed for how this batch's rows
                ' are marked.
                donotcheck = My.Settings.reverification

                str2 = String.Empty

                ' Count > backthread - 1 means Count >= backthread. Example: backthread 5 with 12
                ' rows queues rows 0 to 4, while 3 rows are all queued. A backthread of 0 makes
                ' the loop run zero times and hands the worker an empty string.
                If ListView1.Items.Count > My.Settings.backthread - 1 Then
                    For k2 = 0 To My.Settings.backthread - 1
                        ' Addresses are joined with the "," token, so the worker must
                        ' split on that exact text. Every queued row's address is added, including
                        ' rows skipped below as already checked.
                        If str2 = String.Empty Then
                            str2 = ListView1.Items(k2).Text
                        Else
                            str2 = str2 & "," & ListView1.Items(k2).Text
                        End If

                        ' And does not short-circuit, so donotcheck is evaluated even for short
                        ' rows. Subitem 5 is read only after the count test shows it exists. With
                        ' reverification on, rows whose column 5 holds other text are queued but
                        ' not marked.
                        If ListView1.Items(k2).SubItems.Count > 5 And donotcheck Then
                            If ListView1.Items(k2).SubItems(5).Text = ">>not checked<<" Then
                                Try

                                    ' If the row has no subitem 3, the indexer throws and the
                                    ' catch appends a subitem instead. The appended one lands at
                                    ' index 3 only when the row had exactly three subitems.
                                    ListView1.Items(k2).SubItems(3).Text = "Checking this ID"
                                    ListView1.Items(k2).ForeColor = Color.SkyBlue

                                Catch
                                    ListView1.Items(k2).SubItems.Add("Checking this ID")
                                    ListView1.Items(k2).ForeColor = Color.SkyBlue

                                End Try
                            End If

                        Else
                            ' Rows with six or fewer subitems, or every row when reverification is
                            ' off, are marked unconditionally.
                            Try
                                ListView1.Items(k2).SubItems(3).Text = "Checking this ID"
                                ListView1.Items(k2).ForeColor = Color.SkyBlue
                            Catch
                                ListView1.Items(k2).SubItems.Add("Checking this ID")
                                ListView1.Items(k2).ForeColor = Color.SkyBlue

                            End Try

                        End If
                    Next
                Else
                    ' Same joining and marking as above, for a list with fewer rows than the batch
                    ' size.
                    For k3 = 0 To ListView1.Items.Count - 1
                        If str2 = String.Empty Then
                            str2 = ListView1.Items(k3).Text
                        Else
                            str2 = str2 & "," & ListView1.Items(k3).Text
                        End If


                        If ListView1.Items(k3).SubItems.Count > 5 And donotcheck Then
                            If ListView1.Items(k3).SubItems(5).Text = ">>not checked<<" Then
                                Try

                                    ListView1.Items(k3).SubItems(3).Text = "Checking this ID"
                                    ListView1.Items(k3).ForeColor = Color.SkyBlue

                                Catch
                                    ListView1.Items(k3).SubItems.Add("Checking this ID")
                                    ListView1.Items(k3).ForeColor = Color.SkyBlue

                                End Try
                            End If


                        Else

                            Try
                                ListView1.Items(k3).SubItems(3).Text = "Checking this ID"
                                ListView1.Items(k3).ForeColor = Color.SkyBlue
                            Catch

                                ListView1.Items(k3).SubItems.Add("Checking this ID")
                                ListView1.Items(k3).ForeColor = Color.SkyBlue

                            End Try
                        End If


                    Next
                End If


                ' The caption shows the cancel label while the worker runs. The sort handlers
                ' below set it back to Start Verification.
                ButtonItem14.Text = "Cancel Verification"

                checksave()

                ' The joined address string becomes the worker's argument.
                BackgroundWorker1.RunWorkerAsync(str2)

            End If
        Else
            Dim result As DialogResult

            ' MsgBox returns a MsgBoxResult, and comparing it with DialogResult.Yes works because
            ' both enumerations give Yes the value 6.
            result = MsgBox("No Internet Connection Found. Continue? (JalsaLin may not work.)", MsgBoxStyle.YesNo)

            If result = DialogResult.Yes Then

                ' From here the steps mirror the online branch, with str3 holding the joined
                ' batch.
                If ListView1.Items.Count > 0 Then
                    Dim k As Integer

                    Dim str As String
                    Dim k2 As Integer
                    Dim k3 As Integer
                    Dim str3 As String


                    cancelflag = False
                    totalvalidaddress = 0
                    totalinvalidaddress = 0

                    domainlist.Clear()
                    mxlist.Clear()

                    domainlist1.Clear()
                    mxlist1.Clear()

                    cancelflag = False

                    If My.Settings.dnscheck = "1" Then
                        If My.Settings.dnsname <> String.Empty Then
                            dnsaddr = My.Settings.dnsname

                        Else

                            For k = 1 To 4
                                str = bal.getmanagedns

                                If str <> "127.0.0.1" Then
                                    dnsaddr = str
                                    If Not dnsaddr.StartsWith("0.0.0.0") Then
                                        Exit For
                                    Else
                                        dnsaddr = "127.0.0.1"
                                        Exit For
                                    End If

                                End If

                            Next
                            If dnsaddr = String.Empty Then
                                MsgBox("No Valid DNS Foud")
                                dnsaddr = "8.8.8.8"
                            End If

                        End If
                    Else
                        For k = 1 To 4
                            str = bal.getmanagedns

                            If str <> "127.0.0.1" And str <> "" Then
                                dnsaddr = str
                                If Not dnsaddr.StartsWith("0.0.0.0") Then
                                    Exit For
                                Else
                                    dnsaddr = "127.0.0.1"
                                    Exit For
                                End If

                            End If

                        Next
                        If dnsaddr = String.Empty Then
                            MsgBox("No Valid DNS Foud")
                            dnsaddr = "8.8.8.8"
                        End If

                    End If


                    totallistcount = 0
                    totallistcount1 = 0
                    totallistcount2 = 1

                    disableall()

                    donotcheck = My.Settings.reverification

                    str3 = String.Empty

                    ' Same batch-size rule as the online branch: at most backthread rows, starting
                    ' from row 0.
                    If ListView1.Items.Count > My.Settings.backthread - 1 Then
                        For k2 = 0 To My.Settings.backthread - 1
                            If str3 = String.Empty Then
                                str3 = ListView1.Items(k2).Text
                            Else
                                str3 = str3 & "," & ListView1.Items(k2).Text
                            End If

                            If ListView1.Items(k2).SubItems.Count > 5 And donotcheck Then
                                If ListView1.Items(k2).SubItems(5).Text = ">>not checked<<" Then
                                    Try

                                        ListView1.Items(k2).SubItems(3).Text = "Checking this ID"
                                        ListView1.Items(k2).ForeColor = Color.SkyBlue

                                    Catch
                                        ListView1.Items(k2).SubItems.Add("Checking this ID")
                                        ListView1.Items(k2).ForeColor = Color.SkyBlue

                                    End Try
                                End If

                            Else
                                Try
                                    ListView1.Items(k2).SubItems(3).Text = "Checking this ID"
                                    ListView1.Items(k2).ForeColor = Color.SkyBlue
                                Catch
                                    ListView1.Items(k2).SubItems.Add("Checking this ID")
                                    ListView1.Items(k2).ForeColor = Color.SkyBlue

                                End Try

                            End If
                        Next
                    Else
                        For k3 = 0 To ListView1.Items.Count - 1
                            If str3 = String.Empty Then
                                str3 = ListView1.Items(k3).Text
                            Else
                                str3 = str3 & "," & ListView1.Items(k3).Text
                            End If


                            If ListView1.Items(k3).SubItems.Count > 5 And donotcheck Then
                                If ListView1.Items(k3).SubItems(5).Text = ">>not checked<<" Then
                                    Try

                                        ListView1.Items(k3).SubItems(3).Text = "Checking this ID"
                                        ListView1.Items(k3).ForeColor = Color.SkyBlue

                                    Catch
                                        ListView1.Items(k3).SubItems.Add("Checking this ID")
                                        ListView1.Items(k3).ForeColor = Color.SkyBlue

                                    End Try
                                End If


                            Else

                                Try
                                    ListView1.Items(k3).SubItems(3).Text = "Checking this ID"
                                    ListView1.Items(k3).ForeColor = Color.SkyBlue
                                Catch

                                    ListView1.Items(k3).SubItems.Add("Checking this ID")
                                    ListView1.Items(k3).ForeColor = Color.SkyBlue

                                End Try
                            End If


                        Next
                    End If


                    ButtonItem14.Text = "Cancel Verification"

                    checksave()

                    ' As in the online branch, this throws if BackgroundWorker1 is already busy.
                    BackgroundWorker1.RunWorkerAsync(str3)

                End If

            End If
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Delegates to verifysyntax with no other work.
    ''' </summary>
    Private Sub VerifySyntaxToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerifySyntaxToolStripMenuItem.Click
        verifysyntax()
    End Sub

    ''' <summary>
    ''' The caption is set and reset within one synchronous call on the UI thread, around a sort
    ''' using sortselectedcolumn2.
    ''' </summary>
    Private Sub ButtonItem26_Click(sender As Object, e As EventArgs) Handles ButtonItem26.Click
        ButtonItem14.Text = "Sorting, please wait"
        ListView1.SortStyle = SortableListViewLib.SortableListView.SortStyles.sortselectedcolumn2
        ListView1.Sort()
        ListView1.Refresh()
        ButtonItem14.Text = "Start Verification"
    End Sub

    ''' <summary>
    ''' Same pattern as ButtonItem26_Click, with the sortselectedcolumn3 style.
    ''' </summary>
    Private Sub ButtonItem27_Click(sender As Object, e As EventArgs) Handles ButtonItem27.Click
        ButtonItem14.Text = "Sorting, please wait"
        ListView1.SortStyle = SortableListViewLib.SortableListView.SortStyles.sortselectedcolumn3
        ListView1.Sort()
        ListView1.Refresh()
        ButtonItem14.Text = "Start Verification"
    End Sub

    Private Sub ButtonItem28_Click(sender As Object, e As EventArgs) Handles ButtonItem28.Click
        ' In the free edition the sort is not run. A Yes answer opens the purchase page in the
        ' default browser through Process.Start.
        If Not My.Settings.Fullversion Then
            Dim result As DialogResult = MsgBox("Available in the full version only. Buy now?", MsgBoxStyle.YesNo)
            If result = DialogResult.Yes Then
                Process.Start("http://www.shop.example/buy.htm")
            End If
        Else
            ButtonItem14.Text = "Sorting, please wait"
            ListView1.SortStyle = SortableListViewLib.SortableListView.SortStyles.sortselectedcolumn4
            ListView1.Sort()
            ListView1.Refresh()
            ButtonItem14.Text = "Start Verification"
        End If
    End Sub

    ''' <summary>
    ''' Delegates to gethelp.
    ''' </summary>
    Private Sub ButtonItem33_Click(sender As Object, e As EventArgs) Handles ButtonItem33.Click
        gethelp()
    End Sub

    Private Sub ButtonItem36_Click(sender As Object, e As EventArgs) Handles ButtonItem36.Click
        showregister()
    End Sub

    ''' <summary>
    ''' Public so other members can open registration. ShowDialog is modal with this form as owner
    ''' and returns when Register closes.
    ''' </summary>
    Public Sub showregister()
        My.Forms.Register.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Process.Start with a URL opens it with the system's default handler.
    ''' </summary>
    Private Sub ButtonItem34_Click(sender As Object, e As EventArgs) Handles ButtonItem34.Click
        Process.Start("http://www.shop.example/support.htm")
    End Sub

    Private Sub ButtonItem35_Click(sender As Object, e As EventArgs) Handles ButtonItem35.Click
        Process.Start("http://www.shop.example/index.htm")
    End Sub

    ''' <summary>
    ''' Modal, owned by this form, like the other dialogs here.
    ''' </summary>
    Private Sub ButtonItem37_Click(sender As Object, e As EventArgs) Handles ButtonItem37.Click
        My.Forms.AboutBox1.ShowDialog(Me)
    End Sub

    Private Sub ButtonItem30_Click(sender As Object, e As EventArgs) Handles ButtonItem30.Click
        My.Forms.Setting.ShowDialog(Me)
    End Sub

    Private Sub ButtonItem31_Click(sender As Object, e As EventArgs) Handles ButtonItem31.Click
        Try
            ' inetcpl.cpl with index 4 opens Internet Options on its Connections tab. Wait is
            ' False, so the call returns without waiting for the window.
            Shell("rundll32.exe shell32.dll,Control_RunDLL inetcpl.cpl,,4", AppWinStyle.MinimizedFocus, False, -1)
        Catch ex As Exception
            MsgBox("Unable to open the connection settings")
        End Try
    End Sub

    ''' <summary>
    ''' Same sort as ButtonItem26 but without changing ButtonItem14's caption.
    ''' </summary>
    Private Sub ButtonItem24_Click(sender As Object, e As EventArgs) Handles ButtonItem24.Click
        ListView1.SortStyle = SortableListViewLib.SortableListView.SortStyles.sortselectedcolumn2
        ListView1.Sort()
        ListView1.Refresh()
    End Sub

    ''' <summary>
    ''' Same sort style as ButtonItem27, with neither the caption change nor an explicit Refresh.
    ''' </summary>
    Private Sub ButtonItem25_Click(sender As Object, e As EventArgs) Handles ButtonItem25.Click
        ListView1.SortStyle = SortableListViewLib.SortableListView.SortStyles.sortselectedcolumn3
        ListView1.Sort()
    End Sub

    ''' <summary>
    ''' The same full-edition gate and column-4 sort as ButtonItem28, with a longer prompt.
    ''' </summary>
    Private Sub ButtonItem29_Click(sender As Object, e As EventArgs) Handles ButtonItem29.Click
        If Not My.Settings.Fullversion Then
            Dim result As DialogResult = MsgBox("This feature is available in the full version only. Do you want to buy the full version now?", MsgBoxStyle.YesNo)
            If result = DialogResult.Yes Then
                Process.Start("http://www.shop.example/buy.htm")
            End If
        Else
            ButtonItem14.Text = "Sorting, please wait"
            ListView1.SortStyle = SortableListViewLib.SortableListView.SortStyles.sortselectedcolumn4
            ListView1.Sort()
            ListView1.Refresh()
            ButtonItem14.Text = "Start Verification"
        End If
    End Sub

    ''' <summary>
    ''' Delegates to verifyemail with no other work.
    ''' </summary>
    Private Sub ButtonItem21_Click(sender As Object, e As EventArgs) Handles ButtonItem21.Click
        verifyemail()
    End Sub

End Class
