Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(CollectionBehavior.CollectionPerAssembly)>
<Assembly: AssemblyFixture(GetType(UiLoopEnd))>

''' <summary>Ends the message loop after the last test, so that the loop's thread is not aborted
''' while the runner exits.</summary>
Public NotInheritable Class UiLoopEnd
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.EndLoop()
    End Sub
End Class

''' <summary>
''' Runs the tests on one thread with a message loop, as the program runs (My.Forms keeps a form
''' per thread), and answers the message boxes and dialogs that the program shows.
''' </summary>
Public Module Ui
    Public Const FtpLink As String = "ftp://127.0.0.1:2121/Meltarex"
    Public Const FtpUser As String = "meltarex"
    Public Const FtpPass As String = "secret"

    Private LoopThread As Thread
    Private ReadOnly Host As Control = StartLoop()
    Private ReadOnly Answers As New Queue(Of String)
    ''' <summary>Each box or dialog shown, as "title: text".</summary>
    Public ReadOnly Shown As New List(Of String)
    Private Watcher As Windows.Forms.Timer

    Private Function StartLoop() As Control
        Dim ready As New ManualResetEventSlim()
        Dim created As Control = Nothing
        LoopThread = New Thread(Sub()
                                 created = New Control()
                                 Dim handle = created.Handle
                                 ready.Set()
                                 Application.Run()
                             End Sub)
        LoopThread.SetApartmentState(ApartmentState.STA)
        LoopThread.IsBackground = True
        LoopThread.Start()
        ready.Wait()
        Return created
    End Function

    Public Sub EndLoop()
        Host.Invoke(New MethodInvoker(Sub()
                                          Watcher?.Stop()
                                          Global.ZendaBex.My.Forms.Form1 = Nothing
                                          Application.ExitThread()
                                      End Sub))
        LoopThread.Join(10000)
    End Sub

    Public Sub OnUi(body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Host.Invoke(New MethodInvoker(Sub()
                                          If Watcher Is Nothing Then
                                              Watcher = New Windows.Forms.Timer With {.Interval = 50}
                                              AddHandler Watcher.Tick, AddressOf AnswerDialog
                                              Watcher.Start()
                                          End If
                                          Answers.Clear()
                                          Shown.Clear()
                                          Try
                                              body()
                                          Catch ex As Exception
                                              failure = ExceptionDispatchInfo.Capture(ex)
                                          End Try
                                      End Sub))
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>The next dialogs shown are answered, in order, with the buttons of these texts.</summary>
    Public Sub Answer(ParamArray buttons() As String)
        For Each button In buttons
            Answers.Enqueue(button)
        Next
    End Sub

    Private Sub AnswerDialog(sender As Object, e As EventArgs)
        For Each dialog As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
            If Not dialog.Modal OrElse Not dialog.Visible Then Continue For
            Dim textField = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim text As String = If(textField IsNot Nothing, textField.GetValue(dialog),
                                    String.Join(vbLf, AllControls(dialog).OfType(Of Label).Select(Function(l) l.Text)))
            Shown.Add(dialog.Text & ": " & text)
            Dim buttons = AllControls(dialog).OfType(Of Button).Where(Function(b) b.Visible).ToList()
            Dim wanted As String = If(Answers.Count > 0, Answers.Dequeue(), "")
            Dim choice = If(buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = wanted), buttons.Last())
            choice.PerformClick()
            Return
        Next
    End Sub

    Private Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>Pumps the message loop until the condition holds, as the program goes on while a
    ''' background thread works.</summary>
    Public Sub WaitUntil(condition As Func(Of Boolean), Optional seconds As Integer = 30)
        Dim deadline = DateTime.Now.AddSeconds(seconds)
        While Not condition()
            If DateTime.Now > deadline Then Throw New TimeoutException("condition not met in " & seconds & " s")
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    Public Function NewFolder() As String
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "zendabex-tests", Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Starts the main form as the program does (My.Forms.Form1, shown, Form1_Load run), with the
    ''' settings of a new user whose local folder is an empty folder (or with those saved before).
    ''' </summary>
    Public Function StartForm1(Optional offline As Boolean = True, Optional keepSettings As Boolean = False) As Global.ZendaBex.Form1
        Global.ZendaBex.My.Forms.Form1 = Nothing
        Dim settings = Global.ZendaBex.My.Settings
        If Not keepSettings Then
            settings.Reset()
            ' Mono's Reset reloads what an earlier test saved, so the pending lists are emptied here.
            settings.FailedUploadDestination = Nothing
            settings.FailedUploadSource = Nothing
            settings.FailedObfuscatedNRIC = Nothing
            settings.UpdateRequired = False
            settings.LocalDir = NewFolder()
            settings.OfflineMode = offline
            settings.FTPLink = FtpLink & "/" & Guid.NewGuid().ToString("N")
            settings.FTPUser = FtpUser
            settings.FTPPass = FtpPass
            If Not offline Then Server.Call(settings.FTPLink, Net.WebRequestMethods.Ftp.MakeDirectory)
        End If
        Dim form = Global.ZendaBex.My.Forms.Form1
        form.Show()
        Application.DoEvents()
        Shown.Clear() ' a run with arguments also shows them as a record file
        Return form
    End Function

    ''' <summary>Calls a private or protected member, such as a control's OnClick, so that the event
    ''' reaches the program's handlers as a user's action would.</summary>
    Public Function CallPrivate(target As Object, name As String, ParamArray args() As Object) As Object
        Dim type = target.GetType()
        While type IsNot Nothing
            Dim method = type.GetMethods(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly).FirstOrDefault(Function(m) m.Name = name AndAlso m.GetParameters().Length = args.Length)
            If method IsNot Nothing Then Return method.Invoke(target, args)
            type = type.BaseType
        End While
        Throw New MissingMethodException(name)
    End Function

    Public Sub Click(control As Control)
        CallPrivate(control, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Writes a record as the program does: "#&amp;%" then ten fields, each followed by "#&amp;%".</summary>
    Public Function WriteRecord(folder As String, name As String, ParamArray fields() As String) As String
        IO.Directory.CreateDirectory(folder)
        Dim path = IO.Path.Combine(folder, name)
        IO.File.WriteAllText(path, "#&%" & String.Join("", fields.Select(Function(f) f & "#&%")))
        Return path
    End Function

    Public Function Fields(first As String) As String()
        Return {first, "Tan", "Dentistry", "Level 2", "None", "20-01-2027", "9:30 AM", "1-1-2026 9:00:00 AM", "Toothache", "Dr Lim"}
    End Function
End Module

Public Module Records
    Public Const Nric As String = "S1234567D"

    Public Function PatientFolder(form As Global.ZendaBex.Form1, id As String) As String
        Return IO.Path.Combine(form.AppTextBox1.Text, form.ObfuscateString(id))
    End Function

    ''' <summary>Fills the Create tab as a user would, for the patient in the NRIC box.</summary>
    Public Sub FillCreateTab(form As Global.ZendaBex.Form1, id As String, first As String)
        form.MainTabbingControl.SelectedTab = form.CreateTab
        form.UITextBox1.Text = id
        form.CreateTextBox1.Text = first
        form.CreateTextBox2.Text = "Tan"
        form.CreateTextBox3.Text = "Dentistry"
        form.CreateTextBox4.Text = "Level 2"
        form.CreateTextBox9.Text = "Toothache"
        form.CreateTextBox10.Text = "Dr Lim"
        WaitUntil(Function() form.CreateTextBox8.Text <> "") ' the timestamp, set by Timer1
    End Sub

    ''' <summary>Lists a patient's appointments on the Edit tab ("Show appointments").</summary>
    Public Sub ShowAppointments(form As Global.ZendaBex.Form1, id As String)
        form.MainTabbingControl.SelectedTab = form.EditTab
        form.UITextBox1.Text = id
        form.EditButton1.PerformClick()
    End Sub

    Public Function ListedFiles(form As Global.ZendaBex.Form1) As String()
        Return form.ColorListBox1.Items.Cast(Of Object).Select(Function(i) Split(i.Text, vbCrLf)(1)).ToArray()
    End Function
End Module

''' <summary>Looks at the local FTP server as another client would.</summary>
Public Module Server
    Public Function [Call](link As String, method As String) As String
        Dim request As Net.FtpWebRequest = Net.WebRequest.Create(link)
        request.Credentials = New Net.NetworkCredential(FtpUser, FtpPass)
        request.Method = method
        Using reader As New IO.StreamReader(request.GetResponse().GetResponseStream())
            Return reader.ReadToEnd()
        End Using
    End Function

    Public Function Files(folderLink As String) As String()
        Return [Call](folderLink, Net.WebRequestMethods.Ftp.ListDirectory).Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(n) n.Split("/"c).Last()).OrderBy(Function(n) n).ToArray()
    End Function

    Public Sub Upload(link As String, text As String)
        Using client As New Net.WebClient With {.Credentials = New Net.NetworkCredential(FtpUser, FtpPass)}
            client.UploadString(link, text)
        End Using
    End Sub
End Module
