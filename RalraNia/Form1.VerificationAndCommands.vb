' Runs the address-verification loop of Form1 and the ribbon and toolbar commands around it.
' BackgroundWorker7 checks one address at a time. Its completion handler records the outcome on
' ListView1, updates the counters, progress bars and the report in WebBrowser1, then starts the
' worker on the next row, so the shared index totallistcount moves forward one row per finished
' check. disableall hides the normal tabs during a run, and enableall brings them back when the
' run finishes, is cancelled or hits the limit. The other handlers send clicks and dropped .txt,
' .xls or .csv files to the loading, saving, deleting, help and web-page routines.
Imports DevComponents.DotNetBar
Imports System.ComponentModel
Imports Mibera.Fal
Imports Mibera.Bal

Imports Microsoft.Office.Interop.Outlook
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO
Imports System.Threading
Imports System.Net.Mail
Imports Bdev.Net.Dns
Imports System.Management
Partial Public Class Form1
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Background Verification"

    ''' <summary>
    ''' Runs on the UI thread after each check. The result is a "|"-separated string: its first
    ''' three characters pick the outcome and its second field goes to the list view. When
    ''' donotcheck is on and the current row's sixth column holds WebBrowser1's full type name, the
    ''' row counts as already done, and its result is neither counted nor reported.
    ''' </summary>
    Private Sub BackgroundWorker7_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker7.RunWorkerCompleted
        Dim resultfields() As String
        ' The FAL and valid branches read resultfields(1), so those results must contain at least
        ' one "|".
        resultfields = e.Result.ToString.Split("|")

        If donotcheck = True And ListView1.Items(totallistcount).SubItems.Count > 5 Then
            If ListView1.Items(totallistcount).SubItems(5).Text = Me.WebBrowser1.GetType.FullName Then
                GoTo next1
            Else


                ' "Inv" counts as invalid, "FAL" as test unsuccessful, and any other prefix as
                ' valid. For example, "FAL|x" adds one to totaltestunsuccessful and passes "x" on.
                If e.Result.ToString.Substring(0, 3) = "Inv" Then
                    totalinvalidaddress = totalinvalidaddress + 1
                    ListView1.addinvalidmxemail(totallistcount)
                ElseIf e.Result.ToString.Substring(0, 3) = "FAL" Then
                    totaltestunsuccessful = totaltestunsuccessful + 1
                    ' The mailservernotfound setting says whether an unsuccessful test is marked
                    ' Valid (addtestunsuccessful) or Invalid (addtestunsuccessful1).
                    If My.Settings.mailservernotfound = "Valid" Then
                        ListView1.addtestunsuccessful(totallistcount, resultfields(1))
                    Else
                        ListView1.addtestunsuccessful1(totallistcount, resultfields(1))
                    End If

                Else
                    totalvalidaddress = totalvalidaddress + 1
                    ListView1.addvalidmxemail(totallistcount, resultfields(1))
                End If

                Dim str As String = e.Result

                ' When the result carries "Processing Completed", everything from the text
                ' starting "This Product is pr" onward is dropped before the rest is appended to
                ' the report.
                If str.Contains("Processing Completed") = True Then
                    Dim pos As Integer = str.IndexOf("This Product is pr")
                    str = str.Substring(0, pos)
                End If
                Me.WebBrowser1.DocumentText = Me.WebBrowser1.DocumentText & str
            End If
        Else
            ' Same three-way classification and report append as above, for rows that are not
            ' marked as done.
            If e.Result.ToString.Substring(0, 3) = "Inv" Then
                totalinvalidaddress = totalinvalidaddress + 1
                ListView1.addinvalidmxemail(totallistcount)
            ElseIf e.Result.ToString.Substring(0, 3) = "FAL" Then
                totaltestunsuccessful = totaltestunsuccessful + 1
                If My.Settings.mailservernotfound = "Valid" Then
                    ListView1.addtestunsuccessful(totallistcount, resultfields(1))
                Else
                    ListView1.addtestunsuccessful1(totallistcount, resultfields(1))
                End If

            Else
                totalvalidaddress = totalvalidaddress + 1
                ListView1.addvalidmxemail(totallistcount, resultfields(1))
            End If

            Dim str As String = e.Result

            If str.Contains("Processing Completed") = True Then
                Dim pos As Integer = str.IndexOf("This Product is pr")
                str = str.Substring(0, pos)
            End If
            Me.WebBrowser1.DocumentText = Me.WebBrowser1.DocumentText & str


        End If

' Reached after a skipped completion and again from inside the loop, so several marked rows in a
' row are passed over one after another.
next1:

        ' Every pass ends in Exit For, so the body runs at most once per entry. It moves
        ' totallistcount to the next row and then starts the worker on it, jumps back here to skip
        ' it, or ends the run. For example, after row 3 completes, row 4 is handled.
        For totallistcount = totallistcount + 1 To Me.ListView1.Items.Count
            markthread(totallistcount)
            If My.Settings.Fullversion = False Then
                ' The free-version notice shows at row 25, then whenever 25 more rows have passed
                ' since the last one: 25, 50, 75.
                If totallistcount = 25 Then
                    FreeVersionNotification.timetoshow = 20
                    previousfreeversionnotification = 25
                    FreeVersionNotification.Timer1.Enabled = True
                    FreeVersionNotification.ShowDialog(Me)
                ElseIf (totallistcount - previousfreeversionnotification) = 25 Then
                    FreeVersionNotification.timetoshow = 20
                    previousfreeversionnotification = totallistcount
                    FreeVersionNotification.Timer1.Enabled = True
                    FreeVersionNotification.ShowDialog(Me)
                End If

            End If

            ' Overall progress is the share of rows passed. With 200 items at index 50, this gives
            ' 100 / 200 * 50 = 25, and the assignment to an integer rounds it.
            ToolStripProgressBar1.Value = 100 / ListView1.Items.Count * totallistcount
            labelcurrent.Text = "Next is " & totallistcount

            ' Each bar is a share of the rows passed so far, not of the whole list. At index 40
            ' with 10 valid, the valid bar shows 25.
            ProgressBar1.Position = 100 / totallistcount * totalvalidaddress
            ProgressBar2.Position = 100 / totallistcount * totalinvalidaddress
            ProgressBar3.Position = 100 / totallistcount * totaltestunsuccessful

            Label1.Text = "Total Valid e-mailid Count is " & totalvalidaddress

            Label2.Text = "Total Invalid e-mailid Count is" & totalinvalidaddress

            Label3.Text = "Total Test Unsuccessful e-mailid Count is" & totaltestunsuccessful


            If My.Settings.Fullversion = False Then

                ' The free-version count is saved after every row, so the limit carries across
                ' sessions. Skipped rows are counted too, because they pass through this code on
                ' the way back to next1.
                Dim i As Integer = My.Settings.totalverification
                i = i + 1
                My.Settings.totalverification = i
                My.Settings.Save()
            End If

            ' Items are zero-based, so an index equal to Count means every row has been passed and
            ' the run is complete.
            If totallistcount < ListView1.Items.Count Then
                If cancelflag = False Then
                    If My.Settings.Fullversion = False Then

                        ' The counter is raised before this test, so the run stops once the saved
                        ' total reaches 101.
                        If My.Settings.totalverification > 100 Then
                            savevalues()
                            MsgBox("Maximum allowed test limit is reached.Cannot allow to test beyond 100.")
                            If Me.BackgroundWorker7.IsBusy Then
                                Me.BackgroundWorker7.CancelAsync()
                            End If
                            enableall()
                            ListView1.Refresh()


                        Else

                            ' A row already marked as done is not sent to the worker. Control
                            ' jumps back to next1 to advance again.
                            If donotcheck = True AndAlso ListView1.Items(totallistcount).SubItems.Count > 5 AndAlso ListView1.Items(totallistcount).SubItems(5).Text = Me.WebBrowser1.GetType.FullName Then
                                GoTo next1
                            Else

                                BackgroundWorker7.RunWorkerAsync(ListView1.Items(totallistcount).Text)
                            End If
                        End If


                    Else

                        ' In the full version no limit or marker test happens here, so marked rows
                        ' are sent to the worker, and the marker test at the top of the handler
                        ' then discards their result.
                        BackgroundWorker7.RunWorkerAsync(ListView1.Items(totallistcount).Text)
                    End If
                Else
                    ' cancelflag is only read between checks, so cancelling takes effect after the
                    ' current check completes. The next row is then never started.
                    savevalues()
                    MsgBox("The verification process is canceled now")
                    enableall()
                    ListView1.Refresh()


                    ButtonItem14.Text = "To Start Verification"
                    ShowLoadAlert("Verficiation is canceled")
                End If
            Else
                enableall()
                savevalues()
                MsgBox("The verification process is completed now")

                ListView1.Refresh()

                ButtonItem14.Text = "To Start Verification"
                ShowLoadAlert("Verification is completed ")
            End If
            Exit For


        Next

    End Sub

#End Region

    ''' <summary>
    ''' Opens Help.chm from the application folder with the shell. Any failure, such as a missing
    ''' file or no handler, ends in a message instead of an exception.
    ''' </summary>
    Public Sub gethelp()
        Try
            Dim mydirect As String
            mydirect = My.Application.Info.DirectoryPath
            ' Adds a trailing backslash so the file name joins onto the folder path correctly.
            If mydirect.Substring(mydirect.Length - 1) <> "\" Then
                mydirect = mydirect + "\"
            End If

            Process.Start(mydirect & "Help.chm")
        Catch
            MsgBox("No help file is available")
        End Try
    End Sub


#Region "Drop Extension Functions"


    ''' <summary>
    ''' Only the first dropped file is used. Its extension must match ".txt", ".xls" or ".csv"
    ''' exactly, case included. The current list is cleared before the import, and any other
    ''' extension leaves the list untouched.
    ''' </summary>
    Private Sub ListView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragDrop
        Dim files As String()

        If e.Data.GetDataPresent(System.Windows.Forms.DataFormats.FileDrop) Then
            files = e.Data.GetData(DataFormats.FileDrop)

            Dim myextension As String
            myextension = My.Computer.FileSystem.GetFileInfo(files(0)).Extension
            If myextension = ".txt" Then
                newdeleteall()
                openfromtextfile(My.Computer.FileSystem.GetFileInfo(files(0)).FullName)
            ElseIf myextension = ".xls" Then
                newdeleteall()
                importexcel(My.Computer.FileSystem.GetFileInfo(files(0)).FullName)
            ElseIf myextension = ".csv" Then
                newdeleteall()
                importcsvfile(My.Computer.FileSystem.GetFileInfo(files(0)).FullName)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Decides whether the cursor accepts the drop, using the same first-file, three-extension rule
    ''' as DragDrop so the two handlers agree.
    ''' </summary>
    Private Sub ListView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragEnter
        Dim lstFiles() As String
        lstFiles = e.Data.GetData(DataFormats.FileDrop)
        ' Text and other data that are not files hold no file list, and are refused.
        If lstFiles Is Nothing Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If
        Dim myextension As String
        myextension = My.Computer.FileSystem.GetFileInfo(lstFiles(0)).Extension

        If myextension = ".txt" Then
            e.Effect = DragDropEffects.Link

        ElseIf myextension = ".xls" Then
            e.Effect = DragDropEffects.Link

        ElseIf myextension = ".csv" Then
            e.Effect = DragDropEffects.Link
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub


#End Region

#Region "Manual Verification Working"
    ''' <summary>
    ''' Delete removes the selected rows and recalculates the totals. The A key on its own selects
    ''' every row, because no modifier key is checked.
    ''' </summary>
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown


        If e.KeyCode = Keys.Delete Then
            ListView1.deleteselected()
            calculatetotal()

        Else

            e.Handled = False
        End If
        ' This test runs after the Delete test whatever its outcome, so for Delete this Else sets
        ' Handled back to False.
        If e.KeyCode = Keys.A Then
            e.Handled = True
            Dim i As Integer
            For i = 0 To ListView1.Items.Count - 1
                ListView1.Items(i).Selected = True
            Next

        Else

            e.Handled = False
        End If


    End Sub

    ''' <summary>
    ''' Hides tabs 1 to 6, shows tab 7 and disables the start button, so only the controls of tab 7
    ''' can be reached while a run is active.
    ''' </summary>
    Public Sub disableall()


        Me.RibbonTabItem1.Visible = False
        Me.RibbonTabItem2.Visible = False
        Me.RibbonTabItem3.Visible = False
        Me.RibbonTabItem4.Visible = False
        Me.RibbonTabItem5.Visible = False
        Me.RibbonTabItem6.Visible = False
        Me.Office2007StartButton1.Enabled = False
        Me.RibbonTabItem7.Visible = True

        RibbonTabItem7.Select()
        Me.RibbonControl1.Refresh()


    End Sub
    ''' <summary>
    ''' Reverses disableall and selects tab 1. The loop calls it on completion, cancellation and the
    ''' free-version limit.
    ''' </summary>
    Public Sub enableall()
        Me.RibbonTabItem1.Visible = True
        Me.RibbonTabItem2.Visible = True
        Me.RibbonTabItem3.Visible = True
        Me.RibbonTabItem4.Visible = True
        Me.RibbonTabItem5.Visible = True
        Me.RibbonTabItem6.Visible = True
        Me.RibbonTabItem7.Visible = False
        Me.Office2007StartButton1.Enabled = True
        RibbonTabItem1.Select()
        Me.RibbonControl1.Refresh()
    End Sub


    'extension for adding single item
    Private Sub ToolStripSplitButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton4.Click


        addnew()

    End Sub

    ''' <summary>
    ''' Menu entry that opens the same single-item entry as the split button above.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click


        addnew()


    End Sub

    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        ' Calls openfile with an empty argument, while the toolbar button and the Open File menu
        ' pass "txt".
        openfile("")

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        openfile("txt")
    End Sub



#Region "Start :extract verify and openfile functions"

    Private Sub OpenFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFileToolStripMenuItem.Click


        openfile("txt")

    End Sub

    ''' <summary>
    ''' Shows a message about the extractor program, then opens its web page in the default browser.
    ''' </summary>
    Private Sub ExtractEmailIdsFromWebToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractEmailIdsFromWebToolStripMenuItem.Click

        MsgBox("I sell an address extractor program at www.mailtools.example/randomaddresssoftware.html. It can be used to extract addresses from news sites, search engines, online-directories, digital libraries etc. You can preview the program at http://www.mailtools.example/preview.html", MsgBoxStyle.OkOnly)

        System.Diagnostics.Process.Start("http://www.mailtools.example/randomaddresssoftware.html")
    End Sub

    Private Sub ExtractFromTextFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtractFromTextFileToolStripMenuItem.Click


        ' The name is cleared first so that a cancelled dialog leaves it empty, which the next
        ' test uses to detect the cancel.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "text files (*.txt)|*.txt|csv files (*.csv)|*.csv|xls files (*.xls)|*.xls|all files (*.*)|*.*"
        Dim result As DialogResult = OpenFileDialog1.ShowDialog
        If OpenFileDialog1.FileName <> "" Then
            ' The list is put back into default sort order before new addresses are extracted into
            ' it.
            ListView1.SortStyle = SortableListViewLib.SortableListView.SortStyles.SortDefault
            ListView1.Sort()
            extractfromtextfile(OpenFileDialog1.FileName)
        End If

        ' These two calls run whether or not a file was chosen. After a cancel they receive an
        ' empty name.
        addtomrf(OpenFileDialog1.FileName)
        calculatetotal()

    End Sub

#End Region


    'extensions for exporting to different file types like text,csv,excel,word,html file.
#Region "save to different file format"

    ''' <summary>
    ''' Each save handler in this region only calls the matching save routine for its format.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        savetext()

    End Sub

    Private Sub SaveAsTextFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsTextFileToolStripMenuItem.Click

        savetext()

    End Sub

    Private Sub SaveAsCSVFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsCSVFileToolStripMenuItem.Click


        savecsv()

    End Sub

    Private Sub SaveAsExcelFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsExcelFileToolStripMenuItem.Click

        saveexcel()

    End Sub

    Private Sub SaveAsWordFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsWordFileToolStripMenuItem.Click
        savertf()


    End Sub

    Private Sub SaveAsHTMLFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsHTMLFileToolStripMenuItem.Click

        savehtml()

    End Sub


#End Region

#Region "Removing Items and invalid data"

    Private Sub ToolStripSplitButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton2.Click
        'delete all selected items
        ListView1.deleteselected()
        calculatetotal()


    End Sub

    ''' <summary>
    ''' Performs the same deletion of selected rows as the split button, with status text shown
    ''' before and after.
    ''' </summary>
    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click


        'delete all selected items
        ButtonItem14.Text = "Removing invalid emailids....."
        ListView1.deleteselected()
        calculatetotal()
        ButtonItem14.Text = "Done"

    End Sub
    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click



        ' Empties the list through newdeleteall, then confirms to the user.
        newdeleteall()

        MsgBox("All items in the list view are now cleared. A new database is created")

    End Sub

    ''' <summary>
    ''' Clears every row. Drag-and-drop also calls this before an import replaces the list.
    ''' </summary>
    Public Sub newdeleteall()

        ButtonItem14.Text = "All records are removed now "
        ListView1.Items.Clear()

        ButtonItem14.Text = "Next time you can start working"

    End Sub

    'this section extensions deals with invalid emailids and duplicates
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click

        ' Duplicate removal is done entirely by performremoveduplicatesperprocess.
        performremoveduplicatesperprocess()

    End Sub

#End Region


#End Region

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Setting.ShowDialog(Me)
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Process.Start("http://www.mailtools.example")
    End Sub

    Private Sub ToolStripSplitButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton3.Click
        gethelp()

    End Sub

    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        gethelp()
    End Sub

    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click

        Process.Start("http://www.mailtools.example/emailverifier.html")

    End Sub

    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click

        ' If the contact page cannot be opened, a message is shown instead of an exception.
        Try
            Process.Start("http://www.mailtools.example/contact.html")

        Catch

            MsgBox("I do not have your email-id now.")
        End Try

    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click

        Process.Start("https://www.mailtools.example/secure/products.aspx?path=App_Data/shopping&page=default.htm")

    End Sub

    Private Sub ToolStripSplitButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton1.Click
        ' The split button and ButtonItem32 both start the same verifyemail routine.
        verifyemail()

    End Sub

    Private Sub ButtonItem32_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItem32.Click
        verifyemail()
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ' Runs the domain-name check on the list.
        checkdomainname()

    End Sub


End Class
