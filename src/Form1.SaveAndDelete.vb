' Handles saving and deleting an appointment on the edit tab, and sets the status-bar text when
' the pointer hovers. A save builds a delimited record from the edit fields, writes it under the
' folder named in AppTextBox1 and fills in the QR texts. In offline mode (AppCheckBox1 checked) a
' save stops there; otherwise it hands a server delete, folder-create and upload sequence to a
' background thread. A delete removes only the local file in offline mode, or runs
' DeleteOnlineFile on a background thread, which deletes on the server first and then locally.
' Worker threads reach controls through the Invoke calls in EnableEditButton2 and RemoveEntry, and
' any save that does not reach the server is added to three parallel FilesNotUploaded lists, whose
' count drives the hover text.
Imports System.IO
Imports System.Net
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Forms

Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is written unless every field is filled and no field contains the "#&amp;%"
    ''' delimiter. The buttons, EditingFields and EditingSessionStatus change only after the local
    ''' write has succeeded.
    ''' </summary>
    Private Sub EditButton2_Click(sender As Object, e As EventArgs) Handles EditButton2.Click
        'Textbox item check
        If CheckEditTabEmpty() > 0 Then
            ' One blank field gets the singular wording; two or more get the plural.
            If CheckEditTabEmpty() = 1 Then
                MsgBox("You have " & CheckEditTabEmpty() & " field left empty", MsgBoxStyle.Information, "Blank field")
            Else
                MsgBox("You have " & CheckEditTabEmpty() & " fields left empty", MsgBoxStyle.Information, "Blank fields")
            End If
        Else
            Dim newAppt As String = EditTextBox1.Text & EditTextBox2.Text & EditTextBox3.Text & EditTextBox4.Text & EditTextBox5.Text & EditTextBox6.Text & EditTextBox7.Text & EditTextBox8.Text & EditTextBox9.Text & EditTextBox10.Text
            ' "#&%" separates the fields of the saved record, so a field containing it would shift
            ' every later field when the record is split. The test runs over all ten fields joined
            ' together.
            If newAppt.Contains("#&%") = True Then
                'Hacking attempt, show fatal error
                MsgBox("Invalid data found in your appointment entry", MsgBoxStyle.Critical, "Fatal error")
            Else
                ' Each value is preceded by "#&%" and one more closes the record, so its ten
                ' values give eleven delimiters. Field 8 is not read here; its slot gets the
                ' current day-month-year and time, built from Day, Month and Year with no zero
                ' padding.
                Dim sInput As String = "#&%" & EditTextBox1.Text & "#&%" & EditTextBox2.Text & "#&%" & EditTextBox3.Text & "#&%" & EditTextBox4.Text & "#&%" & EditTextBox5.Text & "#&%" & EditTextBox6.Text & "#&%" & EditTextBox7.Text & "#&%" & DateAndTime.Day(Now) & "-" & Month(Now) & "-" & Year(Now) & " " & TimeValue(Now) & "#&%" & EditTextBox9.Text & "#&%" & EditTextBox10.Text & "#&%"
                ' Everything after the Try depends on this flag, and only a completed folder
                ' create and file write set it.
                Dim SaveStructureFlag As Boolean = False
                Dim trueEditItem As String = Split(ColorListBox1.SelectedItem.Text, vbNewLine)(1)
                Try
                    ' The subfolder is created first so the write cannot fail on a missing folder.
                    ' WriteAllText with append False replaces any file already at that path.
                    My.Computer.FileSystem.CreateDirectory(AppTextBox1.Text & "\" & StoreEditObfuscatedNRIC)
                    My.Computer.FileSystem.WriteAllText(AppTextBox1.Text & "\" & StoreEditObfuscatedNRICandItem, sInput, False)
                    SaveStructureFlag = True
                Catch dirnotfound As DirectoryNotFoundException
                    MsgBox("Directory specified not found" & vbNewLine & "Please check the local directory in the Settings tab and try again", MsgBoxStyle.Critical, "Error")
                Catch diskfullexceptions As System.IO.IOException
                    MsgBox("Disk space full" & vbNewLine & "Please change your local directory to another with sufficient disk space", MsgBoxStyle.Critical, "Error")
                Catch permissionexceptions As UnauthorizedAccessException
                    MsgBox("You do not enough priviledge to read or write in the designated directory" & vbNewLine & "Please change your local directory to another with read and write permission", MsgBoxStyle.Critical, "Error")
                Catch ex As Exception
                    MsgBox("Fatal error" & vbNewLine & "Please contact the developers immediately" & vbNewLine & "Error: " & ex.Message, MsgBoxStyle.Critical, "Error")
                End Try

                If SaveStructureFlag = True Then
                    ' The offline QR text carries the record itself. The online QR text carries
                    ' only a server path built from My.Settings.FTPLink, and it is set only
                    ' outside offline mode.
                    OfflineQRGraphic.Text = BuildAES256(sInput)
                    If AppCheckBox1.Checked = False Then
                        OnlineQRGraphic.Text = BuildAES256(My.Settings.FTPLink & "/" & StoreEditObfuscatedNRICandItemSlash)
                    End If
                    ' Field 5 resets to "None" and both date pickers to the current time.
                    ' RemoveEntry, EditButton3_Click and AppCheckBox1_Click use the same reset.
                    EditTextBox1.Text = Nothing
                    EditTextBox2.Text = Nothing
                    EditTextBox3.Text = Nothing
                    EditTextBox4.Text = Nothing
                    EditTextBox5.Text = "None"
                    EditTextBox6.Value = Date.Now
                    EditTextBox7.Value = Date.Now
                    EditTextBox8.Text = Nothing
                    EditTextBox9.Text = Nothing
                    EditTextBox10.Text = Nothing
                    UITextBox1.Text = Nothing
                    ' There are three outcomes. Offline mode ends the session at once. Online mode
                    ' with no network keeps the session open and queues the file. Otherwise the
                    ' upload thread starts.
                    If AppCheckBox1.Checked = True Then
                        'Offline Mode
                        ColorListBox1.Items.Clear()
                        UITextBox1.Text = Nothing
                        EditButton2.Enabled = False
                        EditButton3.Enabled = False
                        EditingFields.Enabled = False
                        EditingSessionStatus = False
                        'No need to upload
                    ElseIf NetworkAvailability = False Then
                        ' The three lists are appended together so that one index describes one
                        ' pending file: its local path, its remote path and its folder.
                        FilesNotUploadedSource.Add(AppTextBox1.Text & "\" & StoreEditObfuscatedNRICandItem)
                        FilesNotUploadedDestination.Add(StoreEditObfuscatedNRICandItem)
                        FilesNotUploadedNRIC.Add(StoreEditObfuscatedNRIC)
                        MsgBox("I cannot detect any network connection" & vbNewLine & "Please make sure you are connected to the Internet and try again", MsgBoxStyle.Critical, "Failed")
                    Else
                        ' The button stays disabled while the worker runs. EnableEditButton2 later
                        ' restores its caption but does not re-enable it.
                        EditButton2.Enabled = False
                        EditButton2.Text = "Generating file and uploading..."
                        OnlineEditUploadThread = New Thread(AddressOf OnlineEditUpload)
                        ' As a background thread it does not keep the process alive if the form
                        ' closes during an upload.
                        OnlineEditUploadThread.IsBackground = True
                        OnlineEditUploadThread.Start()
                        EditingFields.Enabled = False
                        EditingSessionStatus = False
                    End If
                Else
                    ' In offline mode the message from the catch block is the only notice of a
                    ' failed write.
                    If AppCheckBox1.Checked = False Then
                        MsgBox("File creation failed, aborting any online instructions" & vbNewLine & "Please resolve the problem and try again", MsgBoxStyle.Critical, "Error")
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on OnlineEditUploadThread and makes three FTP steps in order: delete the existing
    ''' remote file, make the remote folder, then upload the local file. Errors go through
    ''' ShowErrorMessage rather than MsgBox. Any path that ends without an upload adds the file to
    ''' the pending lists at the end.
    ''' </summary>
    Private Sub OnlineEditUpload()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Online Mode
        'Delete file under the same name if exists
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim ContinueUpdateProcess As Boolean = False
        ' Set only after UploadFile returns; the end of the method checks it to decide whether to
        ' queue the file.
        Dim uploadFlag As Boolean = False
        Dim DeleteSuccessStatus As Boolean = False
        Dim DeleteResponse As FtpWebResponse
        Try
            ' The delete URL starts from FTPTextBox1.Text, while the folder and upload steps use
            ' My.Settings.FTPLink. Both must name the same server for the three steps to reach the
            ' same file.
            Dim DeleteSrequest As FtpWebRequest = WebRequest.Create(FTPTextBox1.Text & "/" & StoreEditObfuscatedNRICandItem)
            DeleteSrequest.Credentials = New NetworkCredential(My.Settings.FTPUser, My.Settings.FTPPass)
            DeleteSrequest.Method = WebRequestMethods.Ftp.DeleteFile
            DeleteResponse = DeleteSrequest.GetResponse()
            DeleteResponse.Close()
            ' A plain successful delete sets only this flag. DeleteSuccessStatus stays False, so
            ' the MakeDirectory step below runs only after the user accepts the 550 prompt.
            ContinueUpdateProcess = True
        Catch ex As WebException
            ' These branches match the status code or the exception's message text, so a message
            ' in another language falls through to the generic branch.
            If ex.Message.Contains("(530)") Then
                ShowErrorMessage("Invalid network credentials" & vbNewLine & "Please check your network credentials then try again")
            ElseIf ex.Message.Contains("The remote name could not be resolved") = True Then
                ShowErrorMessage("Invalid server link" & vbNewLine & "Please check your server link then try again")
            ElseIf ex.Message.Contains("(550)") = True Then
                ' 550 is the FTP "file unavailable" reply, and here it is taken to mean the remote
                ' file is already gone.
                AskYesOrNo("It seems that the file is already deleted on the server" & vbNewLine & "Do you want to continue the upload process?")
                ' AskYesOrNo leaves the user's answer in MsgBoxResultStatus. Declining
                ' leaves ContinueUpdateProcess False, so the file is queued for retry.
                If MsgBoxResultStatus = True Then
                    ContinueUpdateProcess = True
                    DeleteSuccessStatus = True
                End If
            Else
                ShowErrorMessage("A fatal error occurred during web runtime" & vbNewLine & "Error: " & ex.Message)
            End If
        Catch ex As Exception
            ShowErrorMessage("A fatal error occurred during runtime" & vbNewLine & "Error: " & ex.Message)
        End Try
        'Make a directory online
        If DeleteSuccessStatus = True Then
            Dim CreateSuccessStatus As Boolean = False
            Dim CreateResponse As FtpWebResponse
            Try
                Dim CreateSrequest As FtpWebRequest = WebRequest.Create(My.Settings.FTPLink & "/" & StoreEditObfuscatedNRIC)
                CreateSrequest.Credentials = New NetworkCredential(My.Settings.FTPUser, My.Settings.FTPPass)
                CreateSrequest.Method = WebRequestMethods.Ftp.MakeDirectory
                CreateResponse = CreateSrequest.GetResponse()
                CreateResponse.Close()
                CreateSuccessStatus = True
            Catch ex As WebException
                If ex.Message.Contains("(530)") Then
                    ShowErrorMessage("Invalid network credentials" & vbNewLine & "Please check your network credentials then try again")
                ElseIf ex.Message.Contains("The remote name could not be resolved") = True Then
                    ShowErrorMessage("Invalid server link" & vbNewLine & "Please check your server link then try again")
                ElseIf ex.Message.Contains("(550)") = True Then
                    ' A 550 reply to MakeDirectory is treated as the folder already existing, not
                    ' as an error.
                    CreateSuccessStatus = True
                Else
                    ShowErrorMessage("A fatal error occurred during web runtime" & vbNewLine & "Error: " & ex.Message)
                End If
            Catch ex As Exception
                ShowErrorMessage("A fatal error occurred during runtime" & vbNewLine & "Error: " & ex.Message)
            End Try
        End If
        ' The upload is attempted whenever the delete succeeded or the 550 prompt was accepted,
        ' whatever the folder step returned.
        If ContinueUpdateProcess = True Then
            Try
                ' connectionTimeout is in milliseconds, so the server gets one second to answer.
                ' showUI False keeps the worker thread from opening a progress dialog.
                My.Computer.Network.UploadFile(AppTextBox1.Text & "\" & StoreEditObfuscatedNRICandItem, My.Settings.FTPLink & "/" & StoreEditObfuscatedNRICandItem, My.Settings.FTPUser, My.Settings.FTPPass,
                                               showUI:=False, connectionTimeout:=1000, onUserCancel:=FileIO.UICancelOption.DoNothing)
                uploadFlag = True
            Catch ex As WebException
                If ex.Message.Contains("(530)") Then
                    ShowErrorMessage("Invalid network credentials" & vbNewLine & "Please check your network credentials then try again")
                ElseIf ex.Message.Contains("The remote name could not be resolved") = True Then
                    ShowErrorMessage("Invalid server link" & vbNewLine & "Please check your server link then try again")
                ElseIf ex.Message.Contains("(550)") = True Then
                    ShowErrorMessage("Permissions error encountered" & vbNewLine & "Please check your FTP server then try again")
                Else
                    ShowErrorMessage("A fatal error occurred during runtime" & vbNewLine & "Error: " & ex.Message)
                End If
            Catch ex As Exception
                ShowErrorMessage("A fatal error occurred during runtime" & vbNewLine & "Error: " & ex.Message)
            End Try
        End If
        ' Runs before the queueing below, so the list and buttons are reset whether or not the
        ' upload succeeded.
        EnableEditButton2()
        ' This is the same three-list append as the no-network branch of EditButton2_Click,
        ' keeping the indexes aligned.
        If uploadFlag = False Then
            FilesNotUploadedSource.Add(AppTextBox1.Text & "\" & StoreEditObfuscatedNRICandItem)
            FilesNotUploadedDestination.Add(StoreEditObfuscatedNRICandItem)
            FilesNotUploadedNRIC.Add(StoreEditObfuscatedNRIC)
        End If
    End Sub

    ''' <summary>
    ''' When called from a worker, it calls itself again on the UI thread. ContextCallback takes a
    ''' single Object, hence the one-element array; relaxed delegate conversion lets this
    ''' parameterless Sub fill that delegate.
    ''' </summary>
    Private Sub EnableEditButton2()
        If EditButton2.InvokeRequired Then
            Me.Invoke(New Threading.ContextCallback(AddressOf EnableEditButton2), New Object() {New Object()})
        Else
            EditButton2.Text = "Save and Submit changes"
            ' Clearing the list drops the entry that was saved, and EditButton3 is disabled
            ' because nothing is selected any more.
            ColorListBox1.Items.Clear()
            EditButton3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Uses the same Invoke pattern as EnableEditButton2. After a server delete it removes the
    ''' selected entry and resets the editor on the UI thread.
    ''' </summary>
    Private Sub RemoveEntry()
        If EditButton1.InvokeRequired Then
            Me.Invoke(New Threading.ContextCallback(AddressOf RemoveEntry), New Object() {New Object()})
        Else
            ' Detached so that the selection change caused by removing the selected item does not
            ' reach ColorListBox1_SelectedIndexChanged. It is reattached right after the removal.
            RemoveHandler ColorListBox1.SelectedIndexChanged, AddressOf ColorListBox1_SelectedIndexChanged
            ColorListBox1.Items.Remove(ColorListBox1.SelectedItem)
            AddHandler ColorListBox1.SelectedIndexChanged, AddressOf ColorListBox1_SelectedIndexChanged
            EditTextBox1.Text = Nothing
            EditTextBox2.Text = Nothing
            EditTextBox3.Text = Nothing
            EditTextBox4.Text = Nothing
            EditTextBox5.Text = "None"
            EditTextBox6.Value = Date.Now
            EditTextBox7.Value = Date.Now
            EditTextBox8.Text = Nothing
            EditTextBox9.Text = Nothing
            EditTextBox10.Text = Nothing
            EditingFields.Enabled = False
            EditButton3.Enabled = False
            EditButton2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs on DeleteOnlineFileThread. The local file is touched only after the server delete
    ''' succeeded or the server answered 550.
    ''' </summary>
    Private Sub DeleteOnlineFile()
        Dim ContinueDeleteProcess As Boolean = False
        Dim DeleteResponse As FtpWebResponse
        Try
            Dim DeleteSrequest As FtpWebRequest = WebRequest.Create(FTPTextBox1.Text & "/" & StoreEditObfuscatedNRICandItem)
            DeleteSrequest.Credentials = New NetworkCredential(My.Settings.FTPUser, My.Settings.FTPPass)
            DeleteSrequest.Method = WebRequestMethods.Ftp.DeleteFile
            DeleteResponse = DeleteSrequest.GetResponse()
            DeleteResponse.Close()
            ContinueDeleteProcess = True
            ' RemoveEntry runs inside the Try. An exception from it is reported by the generic
            ' catch, and ContinueDeleteProcess is already True, so the local delete still runs.
            RemoveEntry()
        Catch ex As WebException
            If ex.Message.Contains("(530)") Then
                ShowErrorMessage("Invalid network credentials" & vbNewLine & "Please check your network credentials then try again")
            ElseIf ex.Message.Contains("The remote name could not be resolved") = True Then
                ShowErrorMessage("Invalid server link" & vbNewLine & "Please check your server link then try again")
            ElseIf ex.Message.Contains("(550)") = True Then
                ' On 550 the local delete still goes ahead, but RemoveEntry is not called. The
                ' list entry and the editor contents stay until the listing is refreshed.
                ShowNoticeMessage("It seems that the file is already deleted on the server" & vbNewLine & "You might want to refresh your directory listing")
                ContinueDeleteProcess = True
            Else
                ShowErrorMessage("A fatal error occurred during web runtime" & vbNewLine & "Error: " & ex.Message)
            End If
        Catch ex As Exception
            ShowErrorMessage("A fatal error occurred during runtime" & vbNewLine & "Error: " & ex.Message)
        End Try
        'Local
        If ContinueDeleteProcess = True Then
            Dim nuked As Boolean = False
            Try
                My.Computer.FileSystem.DeleteFile(AppTextBox1.Text & "\" & StoreEditObfuscatedNRICandItem)
                nuked = True
            Catch filenotfound As FileNotFoundException
                ShowNoticeMessage("It seems that the file is already deleted on your computer")
                nuked = True
            Catch fileiserror As System.IO.IOException
                ShowErrorMessage("It seems that the file is in use" & vbNewLine & "You might want to try the deletion process manually at a later time")
            Catch permissioniserror As UnauthorizedAccessException
                ShowErrorMessage("It seems that you do not have the permission to delete this file" & vbNewLine & "Please contact your system administrator regarding this issue")
            Catch ex As Exception
                ShowErrorMessage("Fatal error occurred during the local file deletion process")
            End Try
            ' The server delete has already succeeded by this point, so the message reports only
            ' whether the local copy is gone too.
            If nuked = True Then
                'Confirm delete
                ShowSuccessMessage("File deleted locally and from the FTP server")
            Else
                ShowNoticeMessage("File deleted from the FTP server ONLY")
            End If
        End If
    End Sub

    ''' <summary>
    ''' In offline mode it deletes only the local file, on the UI thread. In online mode it checks
    ''' NetworkAvailability, then hands the server and local delete to DeleteOnlineFile on a
    ''' background thread.
    ''' </summary>
    Private Sub EditButton3_Click(sender As Object, e As EventArgs) Handles EditButton3.Click
        'Delete OFFLINE FILE ONLY for OFFLINE MODE ONLY
        If AppCheckBox1.Checked = True Then
            UITextBox1.Focus()
            'Local delete
            Dim nuked As Boolean = False
            Try
                My.Computer.FileSystem.DeleteFile(AppTextBox1.Text & "\" & StoreEditObfuscatedNRICandItem)
                nuked = True
            Catch filenotfound As FileNotFoundException
                MsgBox("It seems that the file is already deleted on your computer" & vbNewLine & "You might want to refresh your directory listing", MsgBoxStyle.Information, "Notice")
                nuked = True
            Catch fileiserror As System.IO.IOException
                MsgBox("It seems that the file is in use" & vbNewLine & "You might want to try the deletion process again at a later time", MsgBoxStyle.Critical, "Error")
            Catch permissioniserror As UnauthorizedAccessException
                MsgBox("It seems that you do not have the permission to delete this file" & vbNewLine & "Please contact your system administrator regarding this issue", MsgBoxStyle.Critical, "Error")
            Catch ex As Exception
                MsgBox("Fatal error occurred during the local file deletion process", MsgBoxStyle.Critical, "Error")
            End Try
            ' Performs the same reset as RemoveEntry, done inline because this handler already
            ' runs on the UI thread.
            If nuked = True Then
                'Confirm delete
                RemoveHandler ColorListBox1.SelectedIndexChanged, AddressOf ColorListBox1_SelectedIndexChanged
                ColorListBox1.Items.Remove(ColorListBox1.SelectedItem)
                AddHandler ColorListBox1.SelectedIndexChanged, AddressOf ColorListBox1_SelectedIndexChanged
                EditTextBox1.Text = Nothing
                EditTextBox2.Text = Nothing
                EditTextBox3.Text = Nothing
                EditTextBox4.Text = Nothing
                EditTextBox5.Text = "None"
                EditTextBox6.Value = Date.Now
                EditTextBox7.Value = Date.Now
                EditTextBox8.Text = Nothing
                EditTextBox9.Text = Nothing
                EditTextBox10.Text = Nothing
                EditingFields.Enabled = False
                EditButton3.Enabled = False
                EditButton2.Enabled = False
            End If
        ElseIf NetworkAvailability = False Then
            MsgBox("I cannot detect any network connection" & vbNewLine & "Please make sure you are connected to the Internet and try again", MsgBoxStyle.Critical, "Error")
        Else
            DeleteOnlineFileThread = New Thread(AddressOf DeleteOnlineFile)
            DeleteOnlineFileThread.IsBackground = True
            DeleteOnlineFileThread.Start()
        End If
    End Sub

    Private Sub AboutLinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AboutLinkLabel1.LinkClicked
        OpenLink("http://www.appointments.example/")
        AboutLinkLabel1.LinkVisited = True
    End Sub

    Private Sub AboutLinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AboutLinkLabel2.LinkClicked
        ' The subject includes the running assembly's version so a report identifies the build.
        OpenLink("mailto:support@appointments.example?subject=Meltarex QR Data Generator v2 Bug Report (" & My.Application.Info.Version.ToString & ")")
        AboutLinkLabel2.LinkVisited = True
    End Sub

    ''' <summary>
    ''' Opens a link with the desktop's handler. Mono's Process.Start hands a link to none, so on
    ''' Linux the link goes to xdg-open.
    ''' </summary>
    Private Sub OpenLink(ByVal link As String)
        ' On Unix the link is wrapped in double quotes so xdg-open receives it as one argument,
        ' even with spaces such as those in the mail subject.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            System.Diagnostics.Process.Start("xdg-open", """" & link & """")
        Else
            System.Diagnostics.Process.Start(link)
        End If
    End Sub

    ''' <summary>
    ''' On Yes the handler flips AppCheckBox1.Checked itself and ends the editing session. It clears
    ''' the list and fields so that nothing loaded under one mode is saved under the other. On No
    ''' nothing changes.
    ''' </summary>
    Private Sub AppCheckBox1_Click(sender As Object, e As EventArgs) Handles AppCheckBox1.Click
        Dim promptResult As MsgBoxResult = MsgBox("Changing modes during an editing session might make the application act differently. Therefore, I must end your editing session before you can change modes. Are you sure you want to continue?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmation")
        If promptResult = MsgBoxResult.Yes Then
            If AppCheckBox1.Checked = True Then
                AppCheckBox1.Checked = False
            Else
                AppCheckBox1.Checked = True
            End If
            EditingSessionStatus = False
            ColorListBox1.Items.Clear()
            EditButton2.Enabled = False
            EditButton3.Enabled = False
            EditingFields.Enabled = False
            EditTextBox1.Text = Nothing
            EditTextBox2.Text = Nothing
            EditTextBox3.Text = Nothing
            EditTextBox4.Text = Nothing
            EditTextBox5.Text = "None"
            EditTextBox6.Value = Date.Now
            EditTextBox7.Value = Date.Now
            EditTextBox8.Text = Nothing
            EditTextBox9.Text = Nothing
            EditTextBox10.Text = Nothing
            UITextBox1.Text = Nothing
        Else
        End If
    End Sub

    Private Sub UIButton1_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Hiding the balloon on a move keeps it from staying at the form's old screen position.
    ''' </summary>
    Private Sub Form1_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        'In case the control changes location while the balloon is open
        BalloonHint.Hide(StatusStrip1)
    End Sub

    Private Sub Form1_MouseHover(sender As Object, e As EventArgs) Handles Me.MouseHover
        If FilesNotUploadedSource.Count = 0 Then
            If EditingSessionStatus = True Then
                ToolStripStatusLabel1.Text = "Editing session is currently editing appointment for " & UnObfuscateString(StoreEditObfuscatedNRIC)
            Else
                ToolStripStatusLabel1.Text = "Welcome to Meltarex QR Data Manager, Version " & My.Application.Info.Version.ToString
            End If
        ElseIf FilesNotUploadedSource.Count = 1 Then
            ToolStripStatusLabel1.Text = "You have 1 file pending upload. Click here to open the re-upload window"
        ElseIf FilesNotUploadedSource.Count >= 1 Then
            ToolStripStatusLabel1.Text = "You have " & FilesNotUploadedSource.Count & " files pending upload. Click here to open the re-upload window"
        End If
    End Sub

    Private Sub MainTabbingControl_MouseHover(sender As Object, e As EventArgs) Handles MainTabbingControl.MouseHover
        ToolStripStatusLabel1.Text = "Click to switch between tabs"
    End Sub


    ''' <summary>
    ''' Uses the same status-text rules as Form1_MouseHover, so hovering the create tab shows the
    ''' same pending-upload or session text.
    ''' </summary>
    Private Sub CreateTab_MouseHover(sender As Object, e As EventArgs) Handles CreateTab.MouseHover
        If FilesNotUploadedSource.Count = 0 Then
            If EditingSessionStatus = True Then
                ToolStripStatusLabel1.Text = "Editing session is currently editing appointment for " & UnObfuscateString(StoreEditObfuscatedNRIC)
            Else
                ToolStripStatusLabel1.Text = "Welcome to Meltarex QR Data Manager, Version " & My.Application.Info.Version.ToString
            End If
        ElseIf FilesNotUploadedSource.Count = 1 Then
            ToolStripStatusLabel1.Text = "You have 1 file pending upload. Click here to open the re-upload window"
        ElseIf FilesNotUploadedSource.Count >= 1 Then
            ToolStripStatusLabel1.Text = "You have " & FilesNotUploadedSource.Count & " files pending upload. Click here to open the re-upload window"
        End If
    End Sub

End Class
