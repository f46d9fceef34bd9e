Imports System.Reflection
Imports System.Threading
Imports DevComponents.DotNetBar

' The program's window is one for the whole run, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's main window, the default instance that My.Forms gives, on a thread of its own
''' as My.MyApplication does, waits for its start-up sequence, and lets a test act on it and answer
''' its modal windows. Under Mono, message boxes, InputBox and the program's dialogs are forms in
''' Application.OpenForms while they are shown, and Invoke still reaches the window under them.
''' </summary>
Public Module Ui
    Private program As RalraNia.Form1
    Private ReadOnly startLock As New Object

    Public Function Main() As RalraNia.Form1
        SyncLock startLock
            If program Is Nothing Then
                Dim loaded As New ManualResetEventSlim
                Dim uiThread As New Thread(Sub()
                                               program = RalraNia.My.MyProject.Forms.Form1
                                               ' Runs after the program's own handler, which closes the "please wait" window.
                                               AddHandler program.BackgroundWorker10.RunWorkerCompleted, Sub() loaded.Set()
                                               Application.Run(program)
                                           End Sub)
                uiThread.SetApartmentState(ApartmentState.STA)
                uiThread.IsBackground = True
                uiThread.Start()
                ' The start-up sequence (Timer1_Tick) ends when BackgroundWorker10 has loaded the known
                ' domains and the "please wait" window has closed again. Nothing is sent to the window
                ' before: under Mono it could run while the sequence shows a window. A first run on a
                ' new machine is slow.
                Assert.True(loaded.Wait(TimeSpan.FromMinutes(10)) AndAlso WaitFor(Function() Not Application.OpenForms.OfType(Of RalraNia.Form2).Any(Function(f) f.Visible), 60), "start-up did not end")
            End If
        End SyncLock
        Return program
    End Function

    ''' <summary>Runs the action on the window's thread and waits for it.</summary>
    Public Sub Run(ByVal action As Action)
        Settle()
        Main().Invoke(action)
    End Sub

    ''' <summary>
    ''' Under Mono an Invoke runs inside GetMessage, and a modal loop sees that its window has closed
    ''' only after a real message; after an action that closed one, the next call would run inside it,
    ''' before the code that showed the window goes on. So before each call the innermost message loop
    ''' of the window's thread must be the main window's or that of a modal window still shown; a paint
    ''' message lets a loop whose window has closed end.
    ''' </summary>
    Private Sub Settle()
        Dim window As RalraNia.Form1 = Main()
        Dim thread As Type = GetType(Application).GetNestedType("MWFThread", BindingFlags.NonPublic)
        Dim current As PropertyInfo = thread.GetProperty("Current"), context As PropertyInfo = thread.GetProperty("Context")
        Assert.True(WaitFor(Function()
                                Dim innermost As Form = CType(context.GetValue(current.GetValue(Nothing)), ApplicationContext).MainForm
                                If innermost Is window OrElse innermost.Visible Then Return True
                                window.Invalidate()
                                Return False
                            End Function), "a closed modal window's loop did not end")
    End Sub

    Public Function Read(Of T)(ByVal value As Func(Of T)) As T
        Settle()
        Return CType(Main().Invoke(value), T)
    End Function

    ''' <summary>Starts the action on the window's thread without waiting: for actions that open a modal window.</summary>
    Public Sub Post(ByVal action As Action)
        Settle()
        Main().BeginInvoke(action)
    End Sub

    Public Sub Click(ByVal item As BaseItem)
        Post(Sub() item.PerformClick())
    End Sub

    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 30) As Boolean
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Do
            If CBool(program.Invoke(condition)) Then Return True
            Thread.Sleep(100)
        Loop While Date.Now < deadline
        Return False
    End Function

    ''' <summary>The first visible open window that fits, waited for.</summary>
    Public Function Window(ByVal fits As Func(Of Form, Boolean), Optional ByVal seconds As Integer = 30) As Form
        Dim found As Form = Nothing
        Assert.True(WaitFor(Function()
                                found = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso fits(f))
                                Return found IsNot Nothing
                            End Function, seconds), "no such window")
        Return found
    End Function

    Public Function Dialog(Of T As Form)(Optional ByVal seconds As Integer = 30) As T
        Return CType(Window(Function(f) TypeOf f Is T, seconds), T)
    End Function

    ''' <summary>Waits for a message box, presses the button with that text and returns the message.</summary>
    Public Function Answer(Optional ByVal button As String = "OK", Optional ByVal seconds As Integer = 30) As String
        Dim box As Form = Window(Function(f) f.GetType().Name = "MessageBoxForm", seconds)
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim message As String = CStr(box.GetType().GetField("msgbox_text", flags).GetValue(box))
        Dim buttons As Button() = CType(box.GetType().GetField("buttons", flags).GetValue(box), Button())
        Run(Sub() buttons.First(Function(b) b IsNot Nothing AndAlso b.Text.Replace("&", "") = button).PerformClick())
        Return message
    End Function

    ''' <summary>Answers InputBox (under Mono a plain Form): types the text and presses OK.</summary>
    Public Sub Type(ByVal text As String, Optional ByVal seconds As Integer = 30)
        Dim box As Form = Window(Function(f) f.GetType() Is GetType(Form) AndAlso f.Controls.OfType(Of TextBox)().Any(), seconds)
        Run(Sub()
                box.Controls.OfType(Of TextBox)().First().Text = text
                box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick()
            End Sub)
    End Sub

    ''' <summary>Answers a file dialog: types the full path as the file name and presses Open or Save,
    ''' without waiting (Save on an existing file first asks, in a message box, to replace it).</summary>
    Public Sub ChooseFile(ByVal path As String, Optional ByVal seconds As Integer = 30)
        Dim box As Form = Window(Function(f) f.GetType().FullName = "System.Windows.Forms.CommonDialog+DialogForm", seconds)
        Post(Sub()
                box.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                box.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
            End Sub)
    End Sub
End Module
