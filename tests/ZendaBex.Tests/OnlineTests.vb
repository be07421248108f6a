''' <summary>Online mode, against the local FTP server (README, .ci/run).</summary>
Public Class OnlineTests
    Private Shared Function PatientLink(form As Global.ZendaBex.Form1) As String
        Return Global.ZendaBex.My.Settings.FTPLink & "/" & form.ObfuscateString(Nric)
    End Function

    ''' <summary>Puts records of the patient on the server, as another computer would have.</summary>
    Private Shared Sub UploadRecords(form As Global.ZendaBex.Form1, ParamArray days() As Integer)
        ' The patient directory is created first, then each record is uploaded in the local
        ' layout, wrapped in delimiters at both ends.
        Server.Call(PatientLink(form), Net.WebRequestMethods.Ftp.MakeDirectory)
        For Each day In days
            Server.Upload(PatientLink(form) & "/2026010" & day & "090000.meltarex", "#&%" & String.Join("#&%", Fields("Name" & day)) & "#&%")
        Next
    End Sub

    ''' <summary>Lists the patient's appointments on the server and opens one.</summary>
    Private Shared Sub OpenFromServer(form As Global.ZendaBex.Form1, name As String)
        ShowAppointments(form, Nric)
        ' Listing finishes after ShowAppointments returns, and EditButton1 becomes enabled again
        ' only when it is done.
        WaitUntil(Function() form.EditButton1.Enabled)
        ' The row is picked by file name rather than by position, because the tests do not rely on
        ' the order of the server listing.
        form.ColorListBox1.SelectedIndex = Array.IndexOf(ListedFiles(form), name)
        ' Opening downloads the record, and the list and the save button are only usable again
        ' once that download has finished.
        WaitUntil(Function() form.ColorListBox1.Enabled AndAlso form.EditButton2.Enabled)
    End Sub

    Private Shared Sub CreateAndWait(form As Global.ZendaBex.Form1, first As String)
        ' Waiting for the second to change keeps two creates from sharing a name: two creates
        ' within the same second would otherwise both write to the same timestamp file.
        Dim second = DateTime.Now.Second
        WaitUntil(Function() DateTime.Now.Second <> second) ' records are named to the second
        FillCreateTab(form, Nric, first)
        form.CreateButton1.PerformClick()
        ' CreateButton1 is re-enabled only when the create, including its upload, has finished.
        WaitUntil(Function() form.CreateButton1.Enabled)
    End Sub

    <Fact>
    Public Sub TestConnectionAcceptsTheServerAndRefusesAWrongPassword()
        OnUi(Sub()
                 Dim form = StartForm1(offline:=False)
                 form.MainTabbingControl.SelectedTab = form.SettingsTab
                 ' The right password and then a wrong one are tried in turn, and the wait keeps
                 ' each test run from overlapping the next.
                 For Each password In {FtpPass, "wrong"}
                     form.FTPTextBox3.Text = password
                     Answer("OK")
                     form.FTPButton1.PerformClick()
                     WaitUntil(Function() form.FTPButton1.Enabled)
                 Next
                 Assert.StartsWith("Success: Connection successfully established", Shown(0))
                 Assert.StartsWith("Failed: Invalid network credentials", Shown(1))
             End Sub)
    End Sub

    <Fact>
    Public Sub TwoAppointmentsOfOnePatientBothReachTheServer()
        OnUi(Sub()
                 Dim form = StartForm1(offline:=False)
                 ' Both confirmations are queued up front, one for each create.
                 Answer("Yes", "Yes")
                 CreateAndWait(form, "Ana")
                 CreateAndWait(form, "Ben")
                 ' The local names are sorted before comparison, and both creates must have
                 ' reached the server with the same names.
                 Dim local = IO.Directory.GetFiles(PatientFolder(form, Nric)).Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(n) n).ToArray()
                 Assert.Equal(2, local.Length)
                 Assert.Equal(local, Server.Files(PatientLink(form)))
                 ' Nothing is left in the re-upload queue.
                 Assert.Empty(form.FilesNotUploadedSource)
                 Assert.Equal(2, Shown.Count) ' the two confirmations, no error
             End Sub)
    End Sub

    <Fact>
    Public Sub ShowOpenSaveAndDeleteAppointmentsOnTheServer()
        OnUi(Sub()
                 Dim form = StartForm1(offline:=False)
                 UploadRecords(form, 1, 2)
                 ' This name sorts before the records but is not fourteen digits, so the listing
                 ' leaves it out (see AddString in RuleTests) while it stays on the server.
                 Server.Upload(PatientLink(form) & "/20251231-notes.txt", "not a record") ' listed first, left out
                 ' Opening downloads the record into a local folder that this computer does not have yet.
                 OpenFromServer(form, "20260102090000.meltarex")
                 Assert.Equal({"20260101090000.meltarex", "20260102090000.meltarex"}, ListedFiles(form).OrderBy(Function(n) n).ToArray())
                 Assert.Equal("Name2", form.EditTextBox1.Text)
                 ' The record opened from the server is also saved into the local patient folder.
                 Assert.True(IO.File.Exists(IO.Path.Combine(PatientFolder(form, Nric), "20260102090000.meltarex")))

                 form.EditTextBox9.Text = "Fever"
                 form.EditButton2.PerformClick()
                 ' The save button goes back to its idle caption once the upload has finished.
                 WaitUntil(Function() form.EditButton2.Text = "Save and Submit changes")
                 Dim onServer As String
                 Using client As New Net.WebClient With {.Credentials = New Net.NetworkCredential(FtpUser, FtpPass)}
                     ' The server copy is fetched separately, so the check does not depend on what
                     ' the form itself keeps.
                     onServer = client.DownloadString(PatientLink(form) & "/20260102090000.meltarex")
                 End Using
                 ' Index 1 is the first name and index 9 the edited reason, the same positions as
                 ' in a local record.
                 Assert.Equal({"Name2", "Fever"}, {Split(onServer, "#&%")(1), Split(onServer, "#&%")(9)})
                 Assert.Empty(form.FilesNotUploadedSource)

                 ' The save cleared the list, so the record is listed and opened again before it
                 ' is deleted.
                 OpenFromServer(form, "20260102090000.meltarex")
                 Answer("OK")
                 form.EditButton3.PerformClick()
                 ' The delete runs after the click returns, so the test waits for its message.
                 WaitUntil(Function() Shown.Count > 0)
                 Assert.Equal("Success: File deleted locally and from the FTP server", Shown.Single())
                 ' Only the selected record is removed, and the non-record file stays on the
                 ' server.
                 Assert.Equal({"20251231-notes.txt", "20260101090000.meltarex"}, Server.Files(PatientLink(form)))
                 Assert.False(IO.File.Exists(IO.Path.Combine(PatientFolder(form, Nric), "20260102090000.meltarex")))
                 Assert.Equal({"20260101090000.meltarex"}, ListedFiles(form))
             End Sub)
    End Sub

    <Fact>
    Public Sub ChangesThatCannotBeUploadedAreQueuedForTheEditedRecord()
        OnUi(Sub()
                 Dim form = StartForm1(offline:=False)
                 UploadRecords(form, 1)
                 OpenFromServer(form, "20260101090000.meltarex")
                 form.NetworkAvailability = False
                 Answer("OK")
                 form.EditButton2.PerformClick()
                 Assert.StartsWith("Failed: I cannot detect any network connection", Shown.Single())
                 Dim record = form.ObfuscateString(Nric) & "\20260101090000.meltarex"
                 Assert.Equal({record}, form.FilesNotUploadedDestination.ToArray())
                 Assert.Equal({form.AppTextBox1.Text & "\" & record}, form.FilesNotUploadedSource.ToArray())

                 ' So are they with a link typed in Settings, not applied, that is no ftp address,
                 ' and a delete with it is refused.
                 form.NetworkAvailability = True
                 OpenFromServer(form, "20260101090000.meltarex")
                 form.FTPTextBox1.Text = "files.example/Meltarex"
                 Answer("OK", "OK")
                 form.EditButton3.PerformClick()
                 ' The test waits for the delete's error before saving, so the two errors are
                 ' answered in order.
                 WaitUntil(Function() Shown.Count = 2)
                 form.EditButton2.PerformClick()
                 ' The save's error has been shown once the button caption is back. Three messages
                 ' in all: the earlier network failure plus the two runtime errors.
                 WaitUntil(Function() form.EditButton2.Text = "Save and Submit changes")
                 Assert.Equal(3, Shown.Count)
                 Assert.All(Shown.Skip(1), Sub(s) Assert.StartsWith("Error: A fatal error occurred during runtime", s))
                 ' The same record is queued a second time, so the queue keeps duplicate entries.
                 ' The server copy is untouched.
                 Assert.Equal({record, record}, form.FilesNotUploadedDestination.ToArray())
                 Assert.Equal({"20260101090000.meltarex"}, Server.Files(PatientLink(form)))
             End Sub)
    End Sub

    <Fact>
    Public Sub AppointmentMadeWhileTheServerIsDownIsUploadedFromTheReuploadWindow()
        OnUi(Sub()
                 Dim form = StartForm1(offline:=False)
                 ' The real link is kept so the restart later in the test can restore it.
                 Dim serverLink = Global.ZendaBex.My.Settings.FTPLink
                 ' Pointing the link at a port where nothing listens makes the upload fail with a
                 ' web error rather than a format error.
                 Global.ZendaBex.My.Settings.FTPLink = "ftp://127.0.0.1:2122/Meltarex" ' nothing listens there
                 Answer("Yes", "OK")
                 CreateAndWait(form, "Ana")
                 Assert.StartsWith("Error: A fatal error occurred during web runtime", Shown(1))
                 ' A link that is no ftp address is reported on create, which queues the file, on
                 ' listing, and in the re-upload window, which keeps both files.
                 Global.ZendaBex.My.Settings.FTPLink = "files.example/Meltarex"
                 ' The replies are, in order: the create confirmation, the create error, the
                 ' listing error and the re-upload summary. These match Shown(2) to Shown(5).
                 Answer("Yes", "OK", "OK", "OK")
                 CreateAndWait(form, "Ben")
                 ShowAppointments(form, Nric)
                 WaitUntil(Function() form.EditButton1.Enabled)
                 ' Clicking the status label opens the re-upload window, reached through the
                 ' My.Forms default instance.
                 form.ToolStripStatusLabel1.PerformClick()
                 Dim reupload = Global.ZendaBex.My.Forms.Form2
                 reupload.Button1.PerformClick()
                 ' Button1 stays disabled while the re-upload runs.
                 WaitUntil(Function() reupload.Button1.Enabled)
                 reupload.Close()
                 Assert.All(Shown.Skip(3).Take(2), Sub(s) Assert.StartsWith("Error: A fatal error occurred during runtime", s))
                 Assert.StartsWith("Error: Number of files not uploaded successfully: 2", Shown(5))
                 ' Both files are still queued: the one from the first failure and the one from
                 ' the second create.
                 Assert.Equal(2, form.FilesNotUploadedSource.Count)

                 ' The program and the server start again.
                 form.Close()
                 ' The link is restored, then saved and reloaded, so the restarted form reads it
                 ' together with the persisted queue.
                 Global.ZendaBex.My.Settings.FTPLink = serverLink
                 Global.ZendaBex.My.Settings.Save()
                 Global.ZendaBex.My.Settings.Reload()
                 form = StartForm1(keepSettings:=True)
                 form.ToolStripStatusLabel1.PerformClick()
                 reupload = Global.ZendaBex.My.Forms.Form2
                 Answer("OK")
                 reupload.Button1.PerformClick()
                 reupload.Close() ' the title bar's close, refused while the upload runs
                 ' The window refuses to close while the upload runs and then hides itself once
                 ' the upload succeeds.
                 Assert.True(reupload.Visible)
                 WaitUntil(Function() Not reupload.Visible)
                 Assert.Equal("Success: All files uploaded successfully", Shown.Last())
                 Assert.Empty(form.FilesNotUploadedSource)
                 ' Both queued records reach the server and the queue is empty.
                 Assert.Equal(2, Server.Files(PatientLink(form)).Length)
             End Sub)
    End Sub
End Class
