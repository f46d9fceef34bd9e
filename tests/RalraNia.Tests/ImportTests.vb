Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports DevComponents.DotNetBar

''' <summary>
''' Filling the list: open / import a text or CSV file, extract from any text, paste, Outlook contacts,
''' drop a file, recent files. A text file is read line by line (threadopenfile); a CSV file, an
''' extraction and the Excel worker's result go through BackgroundWorker4. Both end with the duplicate
''' removal (BackgroundWorker2), which writes "Total : N".
''' </summary>
Public Class ImportTests
    Implements IDisposable

    Private ReadOnly f As RalraNia.Form1 = Ui.Main()
    Private Shared ReadOnly s As RalraNia.My.MySettings = RalraNia.My.MySettings.Default
    Private ReadOnly recent As String() = Enumerable.Range(1, 9).Select(Function(i) CStr(s("mrf" & i))).ToArray()
    Private Const TextDone As String = "The file have been imported successfully." & vbCrLf & "All null values are substituted with default data."
    Private Const ListDone As String = "Operation completed(Remove duplicate)"

    Public Sub New()
        Ui.Run(Sub()
                   f.newdeleteall()
                   f.calculatetotal()
               End Sub)
    End Sub

    ''' <summary>Puts back the recent files (every import adds one) and the list's sort style.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For i As Integer = 1 To 9
            s("mrf" & i) = recent(i - 1)
        Next
        Ui.Run(Sub() f.ListView1.SortStyle = SortableListViewLib.SortableListView.SortStyles.SortDefault)
    End Sub

    Private Shared Function MakeFile(ByVal name As String, ByVal ParamArray lines As String()) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), "ImportTests_" & name)
        IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    ''' <summary>Each row as "address|domain|name".</summary>
    Private Function Rows() As String()
        Return Ui.Read(Function() f.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) String.Join("|", r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))).ToArray())
    End Function

    Private Sub Open(ByVal button As BaseItem, ByVal file As String)
        Ui.Click(button)
        Ui.ChooseFile(file)
    End Sub

    ''' <summary>Waits for the duplicate removal's total and the ribbon shown again.</summary>
    Private Sub Total(ByVal rows As Integer)
        Assert.True(Ui.WaitFor(Function() f.labeltotal.Text = "Total : " & rows AndAlso f.RibbonTabItem1.Visible), "no duplicate removal: " & Ui.Read(Function() f.labeltotal.Text))
    End Sub

    Private Function NoMessage() As Boolean
        Return Not Ui.WaitFor(Function() Application.OpenForms.Cast(Of Form).Any(Function(w) w.Visible AndAlso w.GetType().Name = "MessageBoxForm"), 3)
    End Function

    ' 200 different addresses and one repeat: each line read once, one completion message (the line
    ' index once moved on in the pool threads).
    <Fact>
    Public Sub OpenFileReadsEachLineOfATextFileOnce()
        Dim lines As String() = Enumerable.Range(0, 200).Select(Function(i) "user" & i & "@host" & (i Mod 7) & ".test").Concat({"user5@host5.test"}).ToArray()
        Dim file As String = MakeFile("200.txt", lines)
        Open(f.ButtonItem3, file)
        Assert.Equal(TextDone, Ui.Answer())
        Total(200)
        Assert.True(NoMessage(), "a second completion message")
        Dim got As String() = Rows()
        Assert.Equal(lines.Take(200), got.Select(Function(r) r.Split("|"c)(0)))
        Assert.Equal("user0@host0.test|host0.test|user0", got(0))
        Assert.Equal(file, s.mrf1)
    End Sub

    ' Every address its own row with domain and name (a CSV import once added one
    ' row); the duplicates removed afterwards and the ribbon back (the result "1" was never given).
    <Fact>
    Public Sub OpenCsvGivesEachAddressARowThenRemovesDuplicates()
        Open(f.ButtonItem3, MakeFile("list.csv", "Name;Mail", "Anna;anna@csv-one.test", "Bert;bert@csv-two.test", "Anna again;anna@csv-one.test"))
        Assert.Equal(ListDone, Ui.Answer())
        Total(2)
        Assert.Equal({"anna@csv-one.test|csv-one.test|anna", "bert@csv-two.test|csv-two.test|bert"}, Rows())
    End Sub

    <Fact>
    Public Sub ImportButtonsReadTextAndCsvFiles()
        Open(f.ButtonItem17, MakeFile("import.txt", "anna@txt.test", "", "plain"))
        Assert.Equal(TextDone, Ui.Answer())
        Total(3)
        Open(f.ButtonItem39, MakeFile("import.csv", "x;carla@csv.test"))
        Assert.Equal(ListDone, Ui.Answer())
        Total(4)
        Assert.Equal({"anna@txt.test|txt.test|anna", "null|Null|User", "plain|Null|User", "carla@csv.test|csv.test|carla"}, Rows())
        Dim none As String = MakeFile("none.csv", "no address here")
        Open(f.ButtonItem39, none)
        Assert.Equal("There is no valid email found in " & none, Ui.Answer())
        Assert.Equal(4, Ui.Read(Function() f.ListView1.Items.Count))
    End Sub

    ' Mend 1 again. Bal's extraction keeps only the address, so a line "address#name" reaches
    ' BackgroundWorker4 only as the Excel worker's result: raised here as BackgroundWorker5 ends.
    <Fact>
    Public Sub ExtractionAndTheExcelResultGiveEachAddressItsRow()
        Open(f.ExtractFromTextFileToolStripMenuItem, MakeFile("any.txt", "Write to anna@ext-one.test or to bert@ext-two.test.", "Also: carla@ext-one.test"))
        Assert.Equal(ListDone, Ui.Answer())
        Total(3)
        Assert.Equal({"anna@ext-one.test|ext-one.test|anna", "bert@ext-two.test|ext-two.test|bert", "carla@ext-one.test|ext-one.test|carla"}, Rows())

        Ui.Run(Sub()
                   f.newdeleteall()
                   GetType(BackgroundWorker).GetMethod("OnRunWorkerCompleted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.BackgroundWorker5, {New RunWorkerCompletedEventArgs("dora@hash.test#Dora Lee,eve@hash.test", Nothing, False)})
               End Sub)
        Assert.Equal(ListDone, Ui.Answer())
        Total(2)
        Assert.Equal({"dora@hash.test|hash.test|Dora Lee", "eve@hash.test|hash.test|eve"}, Rows())
    End Sub

    <Fact>
    Public Sub PasteAddsEveryAddressInTheClipboard()
        Ui.Run(Sub() Clipboard.SetText("Mail anna@clip.test and bert@clip-two.test today"))
        Ui.Click(f.ButtonItem47)
        Assert.Equal("Paste from clipboard completed, if no information has been imported the data loaded does not have any email", Ui.Answer())
        Ui.Run(Sub() Clipboard.SetText("no address"))
        Ui.Click(f.ButtonItem47)
        Assert.Equal("No text has been found in clipboard, copy some text from excel/text/word", Ui.Answer())
        Assert.Equal({"anna@clip.test|clip.test|anna", "bert@clip-two.test|clip-two.test|bert"}, Rows())
    End Sub

    ' A contact once got a second row instead of its name; without a first name the part
    ' before "@" is the name. A contact without an address gives no row (it once ended the import).
    <Fact>
    Public Sub OutlookContactsBecomeRowsWithTheirNames()
        Try
            Environment.SetEnvironmentVariable("OUTLOOK_CONTACTS", MakeFile("contacts.txt", "anna@outlook.test,Anna", ",Carl", "bert@outlook.test"))
            Ui.Click(f.ButtonItem41)
            Assert.Equal("Process Completed, Outlook contact has been imported", Ui.Answer())
            Assert.Equal({"anna@outlook.test|outlook.test|Anna", "bert@outlook.test|outlook.test|bert"}, Rows())
            Assert.True(Ui.Read(Function() f.labeltotal.Text = "Total: 2" AndAlso f.RibbonTabItem1.Visible))

            Environment.SetEnvironmentVariable("OUTLOOK_CONTACTS", Path.Combine(Path.GetTempPath(), "ImportTests_nocontacts.txt"))
            Ui.Click(f.ButtonItem41)
            Assert.Equal("Outlook Not Found", Ui.Answer())
            Assert.Equal("Cannot find outlook or error occured", Ui.Answer())
            Assert.Equal(2, Ui.Read(Function() f.ListView1.Items.Count))
        Finally
            Environment.SetEnvironmentVariable("OUTLOOK_CONTACTS", Nothing)
        End Try
    End Sub

    ' Dragged text, not a file, is refused (it once threw in DragEnter).
    <Fact>
    Public Sub ADroppedFileReplacesTheList()
        Ui.Run(Sub() f.ListView1.addall("old@list.test"))
        Dim text As New DragEventArgs(New DataObject(DataFormats.Text, "anna@drop.test"), 0, 0, 0, DragDropEffects.All, DragDropEffects.Link)
        Ui.Run(Sub() GetType(Control).GetMethod("OnDragEnter", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.ListView1, {text}))
        Assert.Equal(DragDropEffects.None, text.Effect)
        Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {MakeFile("drop.txt", "anna@drop.test")}), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        Ui.Post(Sub()
                    For Each raise As String In {"OnDragEnter", "OnDragDrop"}
                        GetType(Control).GetMethod(raise, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.ListView1, {drop})
                    Next
                End Sub)
        Assert.Equal(TextDone, Ui.Answer())
        Total(1)
        Assert.Equal(DragDropEffects.Link, drop.Effect)
        Assert.Equal({"anna@drop.test|drop.test|anna"}, Rows())
    End Sub

    ' With a sorter left set, each row was sorted into place while its domain and name went
    ' to the last row. ButtonItem8 goes through openmrffile, ButtonItem9 has its own copy.
    <Fact>
    Public Sub RecentFileButtonsReopenTheirFile()
        Dim missing As String = Path.Combine(Path.GetTempPath(), "ImportTests_gone.txt")
        Dim recentfile As String = MakeFile("recent.txt", "bert@recent.test", "anna@recent.test", "carla@recent.test")
        Ui.Run(Sub()
                   f.addtomrf(missing)
                   f.addtomrf(recentfile)
                   f.addtomrf(recentfile)
                   f.ListView1.addall("old@list.test")
               End Sub)
        For Each button As BaseItem In {f.ButtonItem8, f.ButtonItem9}
            Ui.Click(button)
            Assert.Equal(TextDone, Ui.Answer())
            Total(3)
            Assert.Equal({"bert@recent.test|recent.test|bert", "anna@recent.test|recent.test|anna", "carla@recent.test|recent.test|carla"}, Rows())
        Next
        Ui.Click(f.ButtonItem10)
        Assert.Equal("Unable to open, file does not longer exist in drive", Ui.Answer())
    End Sub
End Class
