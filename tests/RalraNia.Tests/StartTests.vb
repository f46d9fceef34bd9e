Imports System.IO
Imports System.Reflection
Imports DevComponents.DotNetBar

''' <summary>
''' The main window as it starts and its start-up sequence: on this first run (fresh settings) the
''' DNS check and the known-domain database from the server stand-in (stubs/Server).
''' </summary>
Public Class StartTests
    Private ReadOnly f As RalraNia.Form1 = Ui.Main()
    Private Shared ReadOnly s As RalraNia.My.MySettings = RalraNia.My.MySettings.Default
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    <Fact>
    Public Sub TheWindowShowsRibbonListStatusBarAndRecentFiles()
        Assert.True(Ui.Read(Function() f.Visible AndAlso f.RibbonControl1.Visible AndAlso f.ListView1.Visible AndAlso f.Bar1.Visible))
        Assert.Equal({"Home", "Verify / Sort", "Save", "Tools", "Help", "Web"}, Ui.Read(Function() f.RibbonControl1.Items.Cast(Of BaseItem).Where(Function(t) t.Visible).Select(Function(t) t.Text).ToArray()))
        Assert.Equal({"Email Address", "Domain", "Name", "Status", "Mail Server", "Check Type"}, Ui.Read(Function() f.ListView1.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Text).ToArray()))
        Assert.True(Ui.Read(Function() f.Bar1.Items.Cast(Of BaseItem).SequenceEqual(New BaseItem() {f.ButtonItem14, f.ToolStripProgressBar1, f.labeltotal, f.labelcurrent}) AndAlso f.Bar1.Controls.Cast(Of Control).Count(Function(c) c.Visible) = 4))
        Assert.True(Ui.Read(Function() {f.ProgressBar1, f.ProgressBar2, f.ProgressBar3, f.Label1, f.Label2, f.Label3}.All(Function(c) c.Visible)))

        ' At load, mrf1..mrf9 fill the nine recent-file buttons; an empty one leaves its button empty.
        Dim load As MethodInfo = GetType(RalraNia.Form1).GetMethod("Form1_Load", Hidden)
        Dim lists As FieldInfo() = {"knowndomainlist", "knownmxname"}.Select(Function(n) GetType(RalraNia.Form1).GetField(n, Hidden)).ToArray()
        Dim kept As Object() = Ui.Read(Function() lists.Select(Function(l) l.GetValue(f)).ToArray())
        Dim old As String() = Enumerable.Range(1, 9).Select(Function(i) CStr(s("mrf" & i))).ToArray()
        Try
            For i As Integer = 1 To 9
                s("mrf" & i) = If(i = 2, "", "StartTests_recent" & i & ".txt")
            Next
            Ui.Run(Sub() load.Invoke(f, {f, EventArgs.Empty}))
            Assert.Equal(Enumerable.Range(1, 9).Select(Function(i) CStr(s("mrf" & i))).ToArray(),
                         Ui.Read(Function() {f.ButtonItem8, f.ButtonItem9, f.ButtonItem10, f.ButtonItem11, f.ButtonItem48, f.ButtonItem49, f.ButtonItem50, f.ButtonItem51, f.ButtonItem52}.Select(Function(b) b.Text).ToArray()))
        Finally
            For i As Integer = 1 To 9
                s("mrf" & i) = old(i - 1)
            Next
            Ui.Run(Sub()
                       load.Invoke(f, {f, EventArgs.Empty})
                       lists(0).SetValue(f, kept(0))
                       lists(1).SetValue(f, kept(1))
                   End Sub)
        End Try
    End Sub

    ' With no DNS retries (retrynumber 0) only the downloaded list can give known-list.test its mail
    ' server; an address at mail-ok.test, not in the list, finds none.
    <Fact>
    Public Sub FirstRunLoadsTheKnownDomainDatabase()
        Dim version As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "Server", "databaseversion.txt")).Trim()
        Assert.False(s.firsttime)
        Assert.False(s.serverurl)
        Assert.Equal(version, s.currentdatabasever)
        ' BackgroundWorker10 writes the list to emailcheckit.log in the program's folder and reads it back.
        Dim list As String = Path.Combine(Application.StartupPath, "emailcheckit.log")
        Assert.Contains("known-list.test", File.ReadAllLines(list).Select(Function(l) l.Trim()))
        Assert.True(File.GetLastWriteTime(list) >= Process.GetCurrentProcess().StartTime)

        Dim saved As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Saved", "StartTests_known.hsh")
        Dim old As Integer = s.retrynumber
        Try
            s.retrynumber = 0
            If File.Exists(saved) Then File.Delete(saved)
            Ui.Run(Sub()
                       f.newdeleteall()
                       f.ListView1.addall("eve@known-list.test,anna@mail-ok.test")
                   End Sub)
            Dim offline As Boolean = Not Ui.Read(Function() f.CheckInetConnection(""))
            Ui.Click(f.ButtonItem22)
            If offline Then Ui.Answer("Yes")
            Ui.Type("StartTests_known")
            Assert.Equal("Procedure is completed.", Ui.Answer())
            Assert.Equal({"Valid|mx.known-list.test", "Invalid|Can't Retrieve"}, Ui.Read(Function() f.ListView1.Items.Cast(Of ListViewItem).Select(Function(r) r.SubItems(3).Text & "|" & r.SubItems(4).Text).ToArray()))
        Finally
            s.retrynumber = old
        End Try

        ' A first run on a machine with no DNS server configured: the empty answer falls back to
        ' 127.0.0.1 (its Substring(0, 7) threw once). Offline, the sequence stops before.
        If Not Ui.Read(Function() f.CheckInetConnection("")) Then Return
        Dim conf As String = Path.GetTempFileName()
        Dim dns As FieldInfo = GetType(RalraNia.Form1).GetField("dnsaddr", Hidden)
        Dim oldconf As String = Environment.GetEnvironmentVariable("RESOLV_CONF")
        Dim loaded As New Threading.ManualResetEventSlim
        Dim done As ComponentModel.RunWorkerCompletedEventHandler = Sub() loaded.Set()
        AddHandler f.BackgroundWorker10.RunWorkerCompleted, done
        Try
            Environment.SetEnvironmentVariable("RESOLV_CONF", conf)
            s.firsttime = True
            ' As at a start, Form2 has not been shown: under Mono ShowDialog disables every open form, itself
            ' too when the update check's Show left its handle, and a disabled form ignores Close.
            Ui.Run(Sub() RalraNia.My.MyProject.Forms.Form2 = Nothing)
            Ui.Post(Sub() GetType(RalraNia.Form1).GetMethod("Timer1_Tick", Hidden).Invoke(f, {f, EventArgs.Empty}))
            Assert.True(loaded.Wait(TimeSpan.FromMinutes(2)) AndAlso Ui.WaitFor(Function() Not Application.OpenForms.OfType(Of RalraNia.Form2).Any(Function(w) w.Visible)))
            Assert.False(s.firsttime)
            Assert.Equal("127.0.0.1", Ui.Read(Function() CStr(dns.GetValue(f))))
            Assert.False(s.serverurl)
        Finally
            RemoveHandler f.BackgroundWorker10.RunWorkerCompleted, done
            Environment.SetEnvironmentVariable("RESOLV_CONF", oldconf)
            File.Delete(conf)
        End Try
    End Sub
End Class
