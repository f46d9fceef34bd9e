Imports System.IO
Imports System.Reflection
Imports System.Reflection.Emit

''' <summary>
''' The program's dialogs: wizard, options, theme, about, register, updates, saved lists, feedback on
''' close, help. Buttons that start a web or mail link are not pressed (Process.Start of a URL throws
''' on this Mono).
''' </summary>
Public Class DialogTests
    ''' <summary>
    ''' Each test reaches the main window through Ui.Main. The settings object s is shared, so tests
    ''' that change settings restore the old values in Finally.
    ''' </summary>
    Private ReadOnly f As RalraNia.Form1 = Ui.Main()
    Private Shared ReadOnly s As RalraNia.My.MySettings = RalraNia.My.MySettings.Default

    <Fact>
    Public Sub WizardImportsATextFileAndOffersThePurchaseForExport()
        ' A random name keeps repeated runs from reusing or colliding with an older file.
        Dim file As String = Path.Combine(Path.GetTempPath(), "DialogTests_" & Path.GetRandomFileName() & ".txt")
        IO.File.WriteAllLines(file, {"anna@mail-ok.test", "bert@mail-ok.test"})
        Ui.Run(Sub() f.newdeleteall())
        Ui.Click(f.ButtonItem5)
        Dim w As RalraNia.wizard = Ui.Dialog(Of RalraNia.wizard)()
        ' The click is posted rather than run because it opens a file dialog that blocks until
        ' Ui.ChooseFile answers it.
        Ui.Post(Sub()
                    w.RadioButton1.Checked = True
                    w.ComboBox1.Text = "Text File"
                    w.Button1.PerformClick()
                End Sub)
        Ui.ChooseFile(file)
        Assert.Equal("The file have been imported successfully." & vbCrLf & "All null values are substituted with default data.", Ui.Answer())
        ' The wizard's second group shows, the duplicate removal worker finishes and the ribbon
        ' tab comes back. All three must hold before the rows are read.
        Assert.True(Ui.WaitFor(Function() w.GroupBox2.Visible AndAlso Not f.BackgroundWorker2.IsBusy AndAlso f.RibbonTabItem1.Visible))
        ' Each row's cells are joined by spaces and the rows by "|", giving address, domain and
        ' the part before "@".
        Assert.Equal("anna@mail-ok.test mail-ok.test anna|bert@mail-ok.test mail-ok.test bert", Ui.Read(Function() String.Join("|", f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) String.Join(" ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))))))

        Ui.Post(Sub()
                    w.RadioButton2.Checked = True
                    w.Button1.PerformClick()
                End Sub)
        Assert.Equal("This feature is not available on the trial version. Do you want to purchase the software?", Ui.Answer("No"))
        Ui.Run(Sub() w.Button3.PerformClick())
        Assert.False(s.Fullversion)
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub OptionsSaveTheSettingsTheyShow()
        Dim names As String() = {"dnscheck", "dnsname", "timeout", "retrynumber", "backthread", "mailservernotfound", "reverification", "serverurl"}
        Dim old As Object() = names.Select(Function(n) s(n)).ToArray()
        Try
            Ui.Click(f.ButtonItem30)
            Dim d As RalraNia.Setting = Ui.Dialog(Of RalraNia.Setting)()
            Ui.Run(Sub()
                       d.CheckBoxX1.Checked = True
                       d.TextBoxX1.Text = "127.0.0.1"
                       d.NumericUpDown1.Value = 17
                       d.NumericUpDown2.Value = 2
                       d.NumericUpDown3.Value = 4
                       d.ComboBox1.Text = "Invalid"
                       d.CheckBoxX2.Checked = False
                       d.CheckBoxX3.Checked = True
                       d.ButtonX1.PerformClick()
                   End Sub)
            ' The ticked CheckBoxX1 reads back as "1" for dnscheck, while reverification and
            ' serverurl read back as Boolean text.
            Dim wanted As String() = {"1", "127.0.0.1", "17", "2", "4", "Invalid", "False", "True"}
            Assert.Equal(wanted, names.Select(Function(n) CStr(s(n))).ToArray())
            ' Single fails if HOME holds no user.config, or more than one, so the test relies on
            ' exactly one settings file.
            Dim config As String = IO.File.ReadAllText(Directory.GetFiles(Environment.GetEnvironmentVariable("HOME"), "user.config", SearchOption.AllDirectories).Single())
            For i As Integer = 0 To names.Length - 1
                ' The pattern allows attributes between the setting name and ">", so serializeAs
                ' does not break the match.
                Assert.Matches("<setting name=""" & names(i) & """[^>]*>\s*<value>" & wanted(i) & "</value>", config)
            Next
        Finally
            For i As Integer = 0 To names.Length - 1
                s(names(i)) = old(i)
            Next
            ' Save writes the restored values back to user.config, so later runs start from the
            ' old settings.
            s.Save()
        End Try
    End Sub

    <Fact>
    Public Sub ThemeBlackRecoloursTheRibbon()
        Dim before As Color = Ui.Read(Function() f.RibbonControl1.BackColor)
        Ui.Click(f.ButtonItem12)
        Dim t As RalraNia.ThemeForm = Ui.Dialog(Of RalraNia.ThemeForm)()
        Try
            Ui.Run(Sub()
                       t.ComboBox1.Text = "Black"
                       t.ButtonX1.PerformClick()
                   End Sub)
            Assert.Equal(DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Black, Ui.Read(Function() f.RibbonControl1.Office2007ColorTable))
            Assert.NotEqual(before, Ui.Read(Function() f.RibbonControl1.BackColor))
        Finally
            ' ButtonX2 closes the theme dialog. The ribbon is set back to Blue directly, so other
            ' tests see the usual scheme.
            Ui.Run(Sub()
                       t.ButtonX2.PerformClick()
                       f.RibbonControl1.Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Blue
                   End Sub)
        End Try
    End Sub

    ' About shows the running program's assembly information (My.Application.Info: here the test
    ' runner's, RalraNia.exe's when the program runs); Register only closes, and the trial stays.
    <Fact>
    Public Sub AboutAndRegisterShowTheirInformation()
        Ui.Click(f.ButtonItem37)
        Dim a As RalraNia.AboutBox1 = Ui.Dialog(Of RalraNia.AboutBox1)()
        Dim shown As String = Ui.Read(Function() String.Join("|", a.LabelProductName.Text, a.LabelVersion.Text, a.LabelCompanyName.Text, a.TextBoxDescription.Text))
        Ui.Run(Sub() a.OKButton.PerformClick())
        Dim info As New ApplicationServices.AssemblyInfo([Assembly].GetEntryAssembly())
        ' The version label carries the prefix "Versión " before the entry assembly's version.
        Assert.Equal(String.Join("|", info.ProductName, "Versión " & info.Version.ToString(), info.CompanyName, info.Description), shown)

        Ui.Click(f.ButtonItem6)
        Dim r As RalraNia.Register = Ui.Dialog(Of RalraNia.Register)()
        Ui.Run(Sub() r.ButtonX2.PerformClick())
        ' Register only hides itself, and Fullversion is checked afterwards to show no
        ' registration happened.
        Assert.True(Ui.WaitFor(Function() Not r.Visible))
        Assert.False(s.Fullversion)
    End Sub

    ' Not deployed: the ClickOnce error, then "latest version". Deployed from a folder holding a copy
    ' of the running program with a higher version: the offer, answered No.
    <Fact>
    Public Sub CheckForUpdatesAnswersFromTheDeployment()
        Ui.Click(f.ButtonItem53)
        ' Without a deployment, two messages come in this order: the identity error, then the
        ' latest-version notice.
        Assert.Equal("Application identity is not set.", Ui.Answer())
        Assert.Equal("You are currently using the latest version", Ui.Answer())
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "DialogTests_" & Path.GetRandomFileName())).FullName
        Dim program As String = Path.GetFileName([Assembly].GetEntryAssembly().Location)
        Dim newer As New AssemblyName(Path.GetFileNameWithoutExtension(program)) With {.Version = New Version(99, 0, 0, 0)}
        Dim builder As AssemblyBuilder = AppDomain.CurrentDomain.DefineDynamicAssembly(newer, AssemblyBuilderAccess.Save, folder)
        builder.DefineDynamicModule(newer.Name, program)
        builder.Save(program)
        Try
            Environment.SetEnvironmentVariable("RALRANIA_UPDATE_FOLDER", folder)
            Ui.Click(f.ButtonItem53)
            Assert.Equal("Update Available, Latest Version: 99.0.0.0 Size of update: " & New FileInfo(Path.Combine(folder, program)).Length, Ui.Answer("No"))
            ' After No, Form2 stays hidden.
            Assert.False(Ui.Read(Function() RalraNia.My.MyProject.Forms.Form2.Visible))
        Finally
            ' Clearing the variable sends later update checks back to the not-deployed path.
            Environment.SetEnvironmentVariable("RALRANIA_UPDATE_FOLDER", Nothing)
            Directory.Delete(folder, True)
        End Try
    End Sub

    ' The run itself writes the value file, here a deep verification, whose mail server
    ' column holds a comma. Opening the saved list reloads the rows with those values.
    <Fact>
    Public Sub SavedListReloadsWhatChecksaveSaved()
        Dim old As Object() = {s.dnsname, s.serverurl, s.mailservernotfound, s.totalverification}
        Dim name As String = "DialogTests_saved"
        Dim saved As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Saved", name)
        ' A saved list left by an earlier run is deleted, so the reload can only find what this
        ' run writes.
        If IO.File.Exists(saved & ".hsh") Then IO.File.Delete(saved & ".hsh")
        Try
            s.dnsname = "127.0.0.1"
            s.serverurl = False
            s.mailservernotfound = "Invalid"
            s.totalverification = 0
            Ui.Run(Sub()
                       f.newdeleteall()
                       f.ListView1.addall("anna@mail-ok.test,zed@mail-ok.test")
                   End Sub)
            Dim offline As Boolean = Not Ui.Read(Function() f.CheckInetConnection(""))
            Ui.Click(f.ButtonItem32)
            If offline Then Ui.Answer("Yes")
            ' Ui.Type enters the list name into the prompt the verification shows.
            Ui.Type(name)
            Assert.Equal("The verification process is completed now", Ui.Answer())
            Ui.Run(Sub() f.newdeleteall())

            Ui.Click(f.ButtonItem54)
            Dim d As RalraNia.SavedList = Ui.Dialog(Of RalraNia.SavedList)()
            Ui.Run(Sub()
                       d.ListBox1.SelectedItem = name
                       d.ButtonX1.PerformClick()
                   End Sub)
            Assert.Equal("Finished importing list", Ui.Answer())
            ' anna's mail server cell keeps its comma ("Mailbox exists,mx1.mail-ok.test"), while
            ' zed, with mailservernotfound set to "Invalid", comes back Invalid.
            Assert.Equal({"anna@mail-ok.test|mail-ok.test|anna|Valid|Mailbox exists,mx1.mail-ok.test|Verify Email", "zed@mail-ok.test|mail-ok.test|zed|Invalid|Can't Retrieve|Verify Email"},
                         Ui.Read(Function() f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))).ToArray()))
        Finally
            s.dnsname = CStr(old(0))
            s.serverurl = CBool(old(1))
            s.mailservernotfound = CStr(old(2))
            s.totalverification = CInt(old(3))
        End Try
    End Sub

    ' A second main window (its start-up timer stopped) exits by ButtonItem7; as feedbackviewed is
    ' False, FeedBack opens. Its last buttons start a mail link, so it is closed instead.
    <Fact>
    Public Sub ExitClosesTheWindowAndOpensTheFeedback()
        ' The window is built and shown on the UI thread inside Ui.Read, with Timer1 stopped
        ' before Show.
        Dim second As RalraNia.Form1 = Ui.Read(Function()
                                                   Dim w As New RalraNia.Form1
                                                   w.Timer1.Stop()
                                                   w.Show()
                                                   Return w
                                               End Function)
        Ui.Click(second.ButtonItem7)
        Dim fb As RalraNia.FeedBack = Ui.Dialog(Of RalraNia.FeedBack)()
        Try
            ' NO can be seen and clicked beside YES.
            Assert.Equal(Ui.Read(Function() fb.CheckBoxX1.Size), Ui.Read(Function() fb.CheckBoxX2.Size))
            ' Ticking CheckBoxX1 changes the label text.
            Assert.Equal("Could you please verify your response ?", Ui.Read(Function()
                                                                                 fb.CheckBoxX1.Checked = True
                                                                                 Return fb.LabelX1.Text
                                                                             End Function))
            ' Ticking CheckBoxX2 changes the label and makes ButtonX1 visible, both read in one
            ' call.
            Assert.Equal("Do u want to recomend this application to more persons ? True", Ui.Read(Function()
                                                                                                        fb.CheckBoxX2.Checked = True
                                                                                                        Return fb.LabelX1.Text & " " & fb.ButtonX1.Visible
                                                                                                    End Function))
        Finally
            ' Closing in Finally keeps a failed assertion from leaving FeedBack open for later
            ' tests.
            Ui.Run(Sub() fb.Close())
        End Try
        ' The second window is disposed once FeedBack closes, and feedbackviewed stays False
        ' because no answer button was pressed.
        Assert.True(Ui.WaitFor(Function() second.IsDisposed))
        Assert.False(s.feedbackviewed)
    End Sub

    <Fact>
    Public Sub HelpWithoutHelpFileSaysSo()
        ' This precondition keeps the test meaningful: a Help.chm beside the binaries would change
        ' the path taken.
        Assert.False(IO.File.Exists(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Help.chm")))
        Ui.Click(f.ToolStripSplitButton3)
        Assert.Equal("No help file is available", Ui.Answer())
    End Sub

    ' The Windows control panel is not here, so the program says it could not open it.
    <Fact>
    Public Sub ConnectionSettingsWithoutTheControlPanelSaySo()
        Ui.Click(f.ButtonItem31)
        Assert.Equal("Unable to open the connection settings", Ui.Answer())
    End Sub
End Class
