''' <summary>The Settings tab, and the pending-upload lists that outlive the program.</summary>
Public Class SettingsTests
    <Fact>
    Public Sub PendingUploadsSurviveARestartAndClearAndExitEmptiesThem()
        OnUi(Sub()
                 Dim form = StartForm1(offline:=False)
                 ' With the network flagged as down, the create still writes the file locally; the
                 ' reply after Yes answers the network error.
                 form.NetworkAvailability = False
                 FillCreateTab(form, Nric, "Ana")
                 Answer("Yes", "OK")
                 form.CreateButton1.PerformClick()
                 Assert.StartsWith("Error: I cannot detect any network connection", Shown(1))
                 Dim pending = IO.Directory.GetFiles(PatientFolder(form, Nric)).Single()
                 ' Hovering the form puts the count of pending uploads into the status label.
                 CallPrivate(form, "OnMouseHover", EventArgs.Empty)
                 Assert.Equal("You have 1 file pending upload. Click here to open the re-upload window", form.ToolStripStatusLabel1.Text)

                 form.Close()
                 ' Settings are saved and reloaded so the new form reads the queue that the first
                 ' one left.
                 Global.ZendaBex.My.Settings.Save() ' as the program does when it ends
                 Global.ZendaBex.My.Settings.Reload()
                 form = StartForm1(keepSettings:=True)
                 Assert.Equal({form.FilesNotUploadedNRIC(0) & "\" & IO.Path.GetFileName(pending)}, form.FilesNotUploadedDestination.ToArray())
                 ' Backslashes are turned into slashes before GetFileName, because on a platform
                 ' whose separator is '/' the stored Windows-style path would otherwise not be
                 ' split.
                 Assert.Equal(IO.Path.GetFileName(pending), IO.Path.GetFileName(Replace(form.FilesNotUploadedSource(0), "\", "/")))

                 form.ToolStripStatusLabel1.PerformClick()
                 Dim reupload = Global.ZendaBex.My.Forms.Form2
                 Assert.True(reupload.Visible)
                 Assert.Equal(1, reupload.ListBox1.Items.Count)
                 ' Button2 empties all three parallel lists and hides the window.
                 reupload.Button2.PerformClick()
                 Assert.Empty(form.FilesNotUploadedSource)
                 Assert.Empty(form.FilesNotUploadedDestination)
                 Assert.Empty(form.FilesNotUploadedNRIC)
                 Assert.False(reupload.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub ApplyFtpSettingsSavesOnlyALinkThatParsesAndResetRestoresTheDefaults()
        OnUi(Sub()
                 Dim form = StartForm1(offline:=False)
                 Dim saved = Global.ZendaBex.My.Settings.FTPLink
                 form.MainTabbingControl.SelectedTab = form.SettingsTab
                 ' Of these links only the last is accepted: one has the wrong scheme and one does
                 ' not parse.
                 For Each link In {"http://127.0.0.1:2121/Meltarex", "ftp://[bad", "ftp://127.0.0.1:2121/Other"}
                     form.FTPTextBox1.Text = link
                     Answer("OK")
                     form.FTPButton2.PerformClick()
                 Next
                 Assert.Equal({"Failed: Invalid server link format", "Failed: Invalid server link format", "Success: Successfully saved FTP settings"}, Shown.ToArray())
                 Assert.Equal("ftp://127.0.0.1:2121/Other", Global.ZendaBex.My.Settings.FTPLink)
                 ' Reset asks for confirmation, then reports. It puts the default link into the
                 ' settings and the default user name into the box.
                 Answer("Yes", "OK")
                 form.ResetButton1.PerformClick()
                 Assert.Equal("ftp://files.example/sda1/Meltarex", Global.ZendaBex.My.Settings.FTPLink)
                 Assert.Equal("ftpuser", form.FTPTextBox2.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub OfflineModeOtherIdentifierAndResetAreSavedOnClose()
        OnUi(Sub()
                 Dim form = StartForm1(offline:=False)
                 form.MainTabbingControl.SelectedTab = form.SettingsTab
                 ' Clicking the box raises a prompt, and answering No reverts the change. Setting
                 ' Checked directly, as the print test does, switches without a prompt.
                 Answer("No")
                 Click(form.AppCheckBox1)
                 Assert.False(form.AppCheckBox1.Checked)
                 Answer("Yes")
                 Click(form.AppCheckBox1)
                 Assert.True(form.AppCheckBox1.Checked)
                 ' Offline mode retitles the form, hides the online QR code and disables the FTP
                 ' settings.
                 Assert.Equal("Meltarex QR Data Manager (Offline mode)", form.Text)
                 Assert.False(form.OnlineQRGraphic.Visible)
                 Assert.False(form.FTPSettings.Enabled)

                 form.UITextBox1.Text = "s1234567d"
                 ' Text typed into the NRIC box is upper-cased.
                 Assert.Equal("S1234567D", form.UITextBox1.Text)
                 form.AppCheckBox2.Checked = True
                 ' Allowing other identifiers raises the box's limit from the 9 characters of an
                 ' NRIC to 30.
                 Assert.Equal(30, form.UITextBox1.MaxLength)
                 FillCreateTab(form, "PATIENT-0042", "Ana")
                 ' The information notice comes before the confirmation, so OK is queued before
                 ' Yes. It is Shown(2), after the two checkbox prompts.
                 Answer("OK", "Yes")
                 form.CreateButton1.PerformClick()
                 Assert.StartsWith("Information: You have allowed other unique identifier", Shown(2))
                 ' With other identifiers allowed, the free-form ID is used for the folder in
                 ' place of an NRIC.
                 Assert.Single(IO.Directory.GetFiles(PatientFolder(form, "PATIENT-0042")))

                 Dim folder = NewFolder()
                 form.AppTextBox1.Text = folder
                 ' Closing the form writes the local folder, offline mode and the identifier
                 ' option into the settings.
                 form.Close()
                 Assert.Equal(folder, Global.ZendaBex.My.Settings.LocalDir)
                 Assert.True(Global.ZendaBex.My.Settings.OfflineMode)
                 Assert.True(Global.ZendaBex.My.Settings.AllowOtherIdentifier)

                 form = StartForm1(keepSettings:=True)
                 Assert.Equal(30, form.UITextBox1.MaxLength)
                 form.MainTabbingControl.SelectedTab = form.SettingsTab
                 Answer("Yes", "OK")
                 ' The second reset puts the application options back to their defaults, sets the
                 ' limit back to 9 and marks the next start as a first run.
                 form.ResetButton2.PerformClick()
                 Assert.False(form.AppCheckBox1.Checked)
                 Assert.False(form.AppCheckBox2.Checked)
                 Assert.Equal(9, form.UITextBox1.MaxLength)
                 Assert.Equal("D:\Meltarex", form.AppTextBox1.Text)
                 Assert.True(Global.ZendaBex.My.Settings.FirstRun)
             End Sub)
    End Sub
End Class
