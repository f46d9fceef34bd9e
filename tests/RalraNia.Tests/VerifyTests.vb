Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Imports DevComponents.DotNetBar

''' <summary>
''' The three verification runs (syntax, mail server, address), their cancel, the trial limits and the
''' parts they rest on: getmxrecord and checksave's results files. The stand-ins answer from
''' stubs/Server: mail-ok.test and second-mail.test have MX records and mailboxes, no-mx.test has a
''' null MX, other domains are refused.
''' </summary>
Public Class VerifyTests
    Private ReadOnly f As RalraNia.Form1 = Ui.Main()
    Private Shared ReadOnly s As RalraNia.My.MySettings = RalraNia.My.MySettings.Default

    Private Sub Rows(ByVal ParamArray addresses As String())
        Ui.Run(Sub()
                   f.newdeleteall()
                   f.ListView1.addall(String.Join(",", addresses))
               End Sub)
    End Sub

    ''' <summary>Status, mail server and check type columns, then the row colour.</summary>
    Private Function Row(ByVal index As Integer) As String
        Return Ui.Read(Function() String.Join("|", f.ListView1.Items(index).SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(3).Select(Function(c) c.Text)) & " " & f.ListView1.Items(index).ForeColor.Name)
    End Function

    Private Shared Function SavedFile(ByVal name As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Saved", name)
    End Function

    ''' <summary>Clicks the button. The mail server and address runs first ask to go on when the
    ''' wininet stand-in finds no network.</summary>
    Private Sub Go(ByVal button As BaseItem, Optional ByVal asks As Boolean = True)
        Dim offline As Boolean = asks AndAlso Not Ui.Read(Function() f.CheckInetConnection(""))
        Ui.Click(button)
        If offline Then Ui.Answer("Yes")
    End Sub

    ''' <summary>Starts a run and gives checksave a new name.</summary>
    Private Sub Start(ByVal button As BaseItem, ByVal name As String, Optional ByVal asks As Boolean = True)
        If File.Exists(SavedFile(name & ".hsh")) Then File.Delete(SavedFile(name & ".hsh"))
        Go(button, asks)
        Ui.Type(name)
    End Sub

    <Fact>
    Public Sub VerifySyntaxSavesTheListAndMarksEachRow()
        Rows("anna@mail-ok.test", "no-at-sign", "bert@mail-ok.test")
        Start(f.ButtonItem23, "VerifyTests_syntax", False)
        Assert.Equal("Procedure is completed.", Ui.Answer())
        Assert.Equal({"anna@mail-ok.test", "no-at-sign", "bert@mail-ok.test"}, File.ReadAllLines(SavedFile("VerifyTests_syntax.hsh")))
        Assert.Equal({"Valid,,Verify Syntax", "Invalid,,Verify Syntax", "Valid,,Verify Syntax"}, File.ReadAllLines(SavedFile("VerifyTests_syntaxvalue.txt")))
        Assert.Equal("Valid||Verify Syntax DarkGreen", Row(0))
        Assert.Equal("Invalid||Verify Syntax Red", Row(1))
        Assert.Equal("Valid||Verify Syntax DarkGreen", Row(2))
        Assert.Equal("Total Valid Email: 2 Total Invalid Email: 1 67 33", Ui.Read(Function() f.Label1.Text & " " & f.Label2.Text & " " & f.ProgressBar1.Position & " " & f.ProgressBar2.Position))
    End Sub

    ' An existing name is overwritten only after Yes; No asks for a name again.
    <Fact>
    Public Sub ChecksaveAsksBeforeOverwritingASavedList()
        Dim name As String = "VerifyTests_again"
        Directory.CreateDirectory(SavedFile(""))
        File.WriteAllText(SavedFile(name & ".hsh"), "old")
        File.WriteAllText(SavedFile(name & "value.txt"), "old")
        Rows("anna@mail-ok.test")
        Ui.Click(f.VerifySyntaxToolStripMenuItem)
        Ui.Type(name)
        Assert.Equal("The File Already Exists. Select 'Yes' to Overwrite Else 'No'", Ui.Answer("No"))
        Assert.Equal("old", File.ReadAllText(SavedFile(name & ".hsh")))
        Ui.Type(name)
        Ui.Answer("Yes")
        Assert.Equal("Procedure is completed.", Ui.Answer())
        Assert.Equal({"anna@mail-ok.test"}, File.ReadAllLines(SavedFile(name & ".hsh")))
        Assert.Equal({"Valid,,Verify Syntax"}, File.ReadAllLines(SavedFile(name & "value.txt")))
    End Sub

    ' backthread 2 with five rows: three batches. The first batch was once joined with "<<Pattern>>"
    ' and checked as one address.
    <Fact>
    Public Sub VerifyDomainMarksEveryBatchByDnsAndByTheWebService()
        Dim old As Object() = {s.dnsname, s.dnscheck, s.backthread, s.serverurl, s.reverification}
        Try
            s.dnsname = "127.0.0.1"
            s.dnscheck = 1
            s.backthread = "2"
            s.serverurl = False
            Rows("anna@mail-ok.test", "carla@second-mail.test", "dora@no-mx.test", "x@nowhere.test", "no-at-sign")
            Start(f.ButtonItem22, "VerifyTests_domain")
            Assert.Equal("Procedure is completed.", Ui.Answer())
            Assert.Equal("Valid|mx1.mail-ok.test|Verify Domain DarkGreen", Row(0))
            Assert.Equal("Valid|mx.second-mail.test|Verify Domain DarkGreen", Row(1))
            For i As Integer = 2 To 4
                Assert.Equal("Invalid|Can't Retrieve|Verify Domain Red", Row(i))
            Next
            Assert.Equal("Total Valid Email: 2 Total Invalid Email: 3 40", Ui.Read(Function() f.Label1.Text & " " & f.Label2.Text & " " & f.ProgressBar1.Position))
            Assert.Equal("Valid,mx.second-mail.test,Verify Domain", File.ReadAllLines(SavedFile("VerifyTests_domainvalue.txt"))(1))

            s.serverurl = True
            Rows("carla@second-mail.test", "dora@no-mx.test")
            Start(f.ButtonItem22, "VerifyTests_domain")
            Assert.Equal("Procedure is completed.", Ui.Answer())
            Assert.Equal("Valid|mx.second-mail.test|Verify Domain DarkGreen", Row(0))
            Assert.Equal("Invalid|Can't Retrieve|Verify Domain Red", Row(1))

            ' With re-verification off (reverification True) a checked row is passed over; one after
            ' a row already in the batch once left that row "Checking" and unchecked.
            s.serverurl = False
            s.reverification = True
            Rows("anna@mail-ok.test", "carla@second-mail.test", "eve@mail-ok.test", "done@mail-ok.test", "fred@second-mail.test")
            Ui.Run(Sub() f.ListView1.markvalid(3))
            Start(f.ButtonItem22, "VerifyTests_domain")
            Assert.Equal("Procedure is completed.", Ui.Answer())
            Assert.Equal("Valid|mx1.mail-ok.test|Verify Domain DarkGreen", Row(2))
            Assert.Equal("Valid||Verify Syntax DarkGreen", Row(3))
            Assert.Equal("Valid|mx.second-mail.test|Verify Domain DarkGreen", Row(4))
        Finally
            s.dnsname = CStr(old(0))
            s.dnscheck = CInt(old(1))
            s.backthread = CStr(old(2))
            s.serverurl = CBool(old(3))
            s.reverification = CBool(old(4))
        End Try
    End Sub

    ' A test that could not be made is marked as the mailservernotfound option says, in blue (the
    ' marks were once swapped). The trial counter grows by one per result.
    <Fact>
    Public Sub VerifyAddressesMarksMailboxesAndUnsuccessfulTests()
        Dim old As Object() = {s.dnsname, s.dnscheck, s.serverurl, s.mailservernotfound, s.totalverification}
        Try
            s.dnsname = "127.0.0.1"
            s.dnscheck = 1
            s.serverurl = False
            s.mailservernotfound = "Invalid"
            s.totalverification = 0
            Rows("anna@mail-ok.test", "zed@mail-ok.test", "dora@no-mx.test")
            Start(f.ButtonItem32, "VerifyTests_address")
            Assert.Equal("The verification process is completed now", Ui.Answer())
            Assert.Equal("Valid|Mailbox exists,mx1.mail-ok.test|Verify Email DarkGreen", Row(0))
            Assert.Equal("Invalid|Can't Retrieve|Verify Email Red", Row(1))
            Assert.Equal("Invalid|Mail server not found,No Mail Server No Timeout|Verify Email Blue", Row(2))
            Assert.Equal(3, s.totalverification)

            s.mailservernotfound = "Valid"
            Rows("dora@no-mx.test")
            Start(f.ToolStripSplitButton1, "VerifyTests_address")
            Assert.Equal("The verification process is completed now", Ui.Answer())
            Assert.Equal("Valid|Mail server not found,No Mail Server No Timeout|Verify Email Blue", Row(0))
            Assert.Equal(4, s.totalverification)
        Finally
            s.dnsname = CStr(old(0))
            s.dnscheck = CInt(old(1))
            s.serverurl = CBool(old(2))
            s.mailservernotfound = CStr(old(3))
            s.totalverification = CInt(old(4))
        End Try
    End Sub

    ' Above 200 verifications a run does not start; above 100 it stops after the current result.
    <Fact>
    Public Sub TrialLimitsStopVerification()
        Dim old As Integer = s.totalverification
        Try
            s.totalverification = 201
            Rows("anna@mail-ok.test", "bert@mail-ok.test")
            Go(f.ButtonItem21)
            Assert.Equal("You have reached your Trial Limit. Register the Software or Remove the Limit.", Ui.Answer())
            Assert.Equal(3, Ui.Read(Function() f.ListView1.Items(0).SubItems.Count))

            s.totalverification = 100
            Start(f.ButtonItem21, "VerifyTests_limit")
            Assert.Equal("Maximum allowed test limit is reached.Cannot allow to test beyond 100.", Ui.Answer())
            Assert.Equal("Valid|Mailbox exists,mx1.mail-ok.test|Verify Email DarkGreen", Row(0))
            Assert.Equal("Queued SkyBlue", Row(1))
            Assert.Equal(101, s.totalverification)
            Assert.True(Ui.WaitFor(Function() f.RibbonTabItem1.Visible AndAlso Not f.RibbonTabItem7.Visible))
        Finally
            s.totalverification = old
        End Try
    End Sub

    ' The first check is held, as a slow server would, until Cancel on tab 7 has been pressed.
    <Fact>
    Public Sub CancelStopsTheRunAfterTheCurrentAddress()
        Dim old As Integer = s.totalverification
        Dim held As New ManualResetEventSlim, pressed As New ManualResetEventSlim
        Dim hold As DoWorkEventHandler = Sub(sender, e)
                                             held.Set()
                                             pressed.Wait(30000)
                                         End Sub
        AddHandler f.BackgroundWorker7.DoWork, hold
        Try
            s.totalverification = 0
            Rows("anna@mail-ok.test", "bert@mail-ok.test", "carla@second-mail.test")
            Start(f.ButtonItem32, "VerifyTests_cancel")
            Assert.True(held.Wait(30000))
            Assert.True(Ui.Read(Function() f.RibbonTabItem7.Visible AndAlso Not f.RibbonTabItem1.Visible AndAlso Not f.Office2007StartButton1.Enabled))
            Ui.Run(Sub() f.ButtonItem1.PerformClick())
            pressed.Set()
            Assert.Equal("The verification process is canceled now", Ui.Answer())
            Assert.Equal("Valid|Mailbox exists,mx1.mail-ok.test|Verify Email DarkGreen", Row(0))
            Assert.Equal("Queued SkyBlue", Row(1))
            Assert.Equal("Queued SkyBlue", Row(2))
            Assert.True(Ui.WaitFor(Function() f.RibbonTabItem1.Visible AndAlso Not f.RibbonTabItem7.Visible AndAlso f.Office2007StartButton1.Enabled))
        Finally
            pressed.Set()
            RemoveHandler f.BackgroundWorker7.DoWork, hold
            s.totalverification = old
        End Try
    End Sub

    <Fact>
    Public Sub GetmxrecordGivesTheMailServerOrNoneAndRetriesRetrynumberTimes()
        Dim old As Integer = s.retrynumber
        Try
            Assert.Equal("mx1.mail-ok.test", Ui.Read(Function() f.getmxrecord("mail-ok.test", "127.0.0.1")))
            ' Of two records the one with the smaller preference, the primary server, is kept.
            Assert.Equal("mx1.two-mx.test", Ui.Read(Function() f.getmxrecord("two-mx.test", "127.0.0.1")))
            Assert.Equal("No Mail Server No Timeout", Ui.Read(Function() f.getmxrecord("no-mx.test", "127.0.0.1")))
            Assert.Equal("No Mail Server", Ui.Read(Function() f.getmxrecord("nowhere.test", "127.0.0.1")))
            s.retrynumber = 0
            Assert.Equal("No Mail Server", Ui.Read(Function() f.getmxrecord("mail-ok.test", "127.0.0.1")))
        Finally
            s.retrynumber = old
        End Try
    End Sub
End Class
