' Holds the Create/Edit tab's empty-field count, the Settings tab's FTP and application options,
' and form load and close handling. Saved values move between the settings store and the controls:
' they are loaded in Form1_Load, written back in Form1_FormClosing, and also saved from the FTP
' buttons. The connection test runs on a background thread started by FTPButton1_Click. That
' thread reports back through the Show*Message helpers and EnableFTP, which re-enter the UI thread
' through Invoke.
Imports System.IO
Imports System.Net
Imports System.Threading
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Forms
Imports System.Security.Cryptography
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

            'CREATE/EDIT TAB
    Private Function CheckEditTabEmpty()
        ' Counts how many of the ten edit boxes are blank, stores the count in the shared
        ' HowManyEditEmpty field and returns it; for example, if only boxes 2 and 7 are blank, the
        ' result is 2.
        HowManyEditEmpty = 0

        ' In VB, comparing a String with = treats Nothing and "" alike, so an empty box counts as
        ' Nothing here.
        If EditTextBox1.Text = Nothing Then
            HowManyEditEmpty = HowManyEditEmpty + 1
        End If

        If EditTextBox2.Text = Nothing Then
            HowManyEditEmpty = HowManyEditEmpty + 1
        End If

        If EditTextBox3.Text = Nothing Then
            HowManyEditEmpty = HowManyEditEmpty + 1
        End If

        If EditTextBox4.Text = Nothing Then
            HowManyEditEmpty = HowManyEditEmpty + 1
        End If

        If EditTextBox5.Text = Nothing Then
            HowManyEditEmpty = HowManyEditEmpty + 1
        End If

        If EditTextBox6.Text = Nothing Then
            HowManyEditEmpty = HowManyEditEmpty + 1
        End If

        If EditTextBox7.Text = Nothing Then
            HowManyEditEmpty = HowManyEditEmpty + 1
        End If

        If EditTextBox8.Text = Nothing Then
            HowManyEditEmpty = HowManyEditEmpty + 1
        End If

        If EditTextBox9.Text = Nothing Then
            HowManyEditEmpty = HowManyEditEmpty + 1
        End If

        If EditTextBox10.Text = Nothing Then
            HowManyEditEmpty = HowManyEditEmpty + 1
        End If

        Return HowManyEditEmpty

    End Function

    'SETTINGS TAB

    Private Sub EnableFTP()
        ' When called from the test thread, this re-queues itself on the UI thread. The Object
        ' passed to Invoke is ignored because EnableFTP takes no parameter.
        If FTPButton1.InvokeRequired Then
            Invoke(New ContextCallback(AddressOf EnableFTP), New Object() {New Object()})
            Exit Sub
        Else
            ' Undoes the locking done in FTPButton1_Click so the user can edit and test again.
            FTPTextBox1.Enabled = True
            FTPTextBox2.Enabled = True
            FTPTextBox3.Enabled = True
            FTPButton1.Enabled = True
            FTPButton2.Enabled = True
            FTPButton1.Text = "Test connection"
        End If
    End Sub

    Private Sub ShowErrorMessage(ByVal Message As String)
        ' Each message helper uses the same pattern: Invoke runs the call on the UI thread and
        ' waits for it, so the worker thread is blocked until the box is closed.
        If Me.InvokeRequired Then
            Invoke(New ContextCallback(AddressOf ShowErrorMessage), New Object() {Message})
            Exit Sub
        Else
            MsgBox(Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End If
    End Sub

    Private Sub ShowFailedMessage(ByVal Message As String)
        If Me.InvokeRequired Then
            Invoke(New ContextCallback(AddressOf ShowFailedMessage), New Object() {Message})
            Exit Sub
        Else
            MsgBox(Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Failed")
        End If
    End Sub

    Private Sub ShowSuccessMessage(ByVal Message As String)
        If Me.InvokeRequired Then
            Invoke(New ContextCallback(AddressOf ShowSuccessMessage), New Object() {Message})
            Exit Sub
        Else
            MsgBox(Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Success")
        End If
    End Sub

    Private Sub ShowNoticeMessage(ByVal Message As String)
        If Me.InvokeRequired Then
            Invoke(New ContextCallback(AddressOf ShowNoticeMessage), New Object() {Message})
            Exit Sub
        Else
            MsgBox(Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Notice")
        End If
    End Sub

    Private Sub AskYesOrNo(ByVal Message As String)

        ' Because Invoke is synchronous, a worker-thread caller can read MsgBoxResultStatus right
        ' after this returns.
        If Me.InvokeRequired Then
            Invoke(New ContextCallback(AddressOf AskYesOrNo), New Object() {Message})
            Exit Sub
        Else
            Dim ReturnResult As MsgBoxResult
            ' Reset first so that a No answer leaves False instead of an earlier Yes.
            MsgBoxResultStatus = False
            ReturnResult = MsgBox(Message, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Notice")
            If ReturnResult = MsgBoxResult.Yes Then
                MsgBoxResultStatus = True
            Else
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on TestConnectionThread. It checks the link, sends an FTP PWD request with the typed
    ''' credentials and reports the outcome through the message helpers.
    ''' </summary>
    Private Sub TestConnection()
        Dim reqFTP As FtpWebRequest
        If NetworkAvailability = True Then

            If FTPTextBox1.Text.Length <= 6 Then
                ShowFailedMessage("Invalid server link format")
            ElseIf FTPTextBox1.Text.Substring(0, 6) <> "ftp://" Then
                ShowFailedMessage("Invalid server link format")
            Else
                reqFTP = Nothing
                Dim FTPTestConnectionSuccess As Boolean = False
                Try
                    ' Create throws on a malformed URI; the flag keeps the credential step from
                    ' touching a null request.
                    reqFTP = DirectCast(FtpWebRequest.Create(FTPTextBox1.Text), FtpWebRequest)
                    FTPTestConnectionSuccess = True
                Catch ex As Exception
                    ShowFailedMessage("Invalid server link format")
                End Try

                If FTPTestConnectionSuccess = True Then
                    reqFTP.Credentials = New NetworkCredential(FTPTextBox2.Text, FTPTextBox3.Text)
                    ' PWD asks the server for its working directory; a successful reply carries
                    ' status 257, which FtpStatusCode names PathnameCreated.
                    reqFTP.Method = "PWD"
                    Try
                        Dim response As FtpWebResponse = DirectCast(reqFTP.GetResponse(), FtpWebResponse)
                        ' Any other successful status shows no message, but the controls are still
                        ' re-enabled below.
                        If response.StatusCode = FtpStatusCode.PathnameCreated Then
                            ShowSuccessMessage("Connection successfully established" & vbNewLine & "Click 'Apply FTP Settings' to save your settings")
                        End If
                        response.Close()
                    Catch e As WebException
                        ' Matched on the status code and the words that .NET and Mono share; any other
                        ' error falls through to the generic branch.
                        If e.Message.Contains("(530)") Then
                            ShowFailedMessage("Invalid network credentials" & vbNewLine & "Please check your network credentials then try again")
                        ElseIf e.Message.Contains("The remote name could not be resolved") Then
                            ShowFailedMessage("Invalid server link" & vbNewLine & "Please check your server link then try again")
                        Else
                            ShowFailedMessage("A fatal error occurred during web runtime" & vbNewLine & "Error: " & e.Message)
                        End If
                    Catch ex As Exception
                        ShowFailedMessage("A fatal error occurred during runtime" & vbNewLine & "Error: " & ex.Message)
                    End Try

                End If
            End If
        Else
            ' NetworkAvailability is set at load and whenever the network availability changes.
            ShowFailedMessage("I cannot detect any network connection" & vbNewLine & "Please make sure you are connected to the Internet and try again")
        End If
        ' Reached on every branch above, so the FTP controls are unlocked whatever the outcome.
        EnableFTP()
    End Sub

    'SYSTEM BASIC STUFFS

    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This persists the app options and the failed-upload lists.
        My.Settings.LocalDir = AppTextBox1.Text
        ' The FTP link, user and password are not written here; they are saved only by FTPButton2
        ' and ResetButton1.
        My.Settings.OfflineMode = AppCheckBox1.Checked
        My.Settings.AllowOtherIdentifier = AppCheckBox2.Checked
        My.Settings.FailedUploadDestination = FilesNotUploadedDestination
        My.Settings.FailedUploadSource = FilesNotUploadedSource
        My.Settings.FailedObfuscatedNRIC = FilesNotUploadedNRIC
    End Sub

    Private Function BuildAES256(data As String)

        Dim decrkey, decriv, FullKey, FullIV, AESString As String
        decrkey = "<OBFUSCATED_AES_KEY_PLACEHOLDER>"
        decriv = "<OBFUSCATED_AES_IV_PLACEHOLDER>"

        FullKey = UnObfuscateString(decrkey)
        FullIV = UnObfuscateString(decriv)
        AESString = AESEncryption(data, FullKey, FullIV)

        FullKey = Nothing
        FullIV = Nothing

        Return AESString

    End Function

    Private Sub DeltaUpload()
        Dim testString As String
        testString = "#&%testuser#&%test#&%test#&%test#&%None#&%06-12-2013#&%9:00 PM#&%17-12-2013 8:09:57 PM#&%testbla#&%test#&%"

        Try
            Dim FTPUploadCredential As New WebClient
            FTPUploadCredential.Credentials = New NetworkCredential(My.Settings.FTPUser, My.Settings.FTPPass)

            FTPUploadCredential.UploadString(My.Settings.FTPLink & "/" & "E624S4029" & "/" & "20171206230324" & ".meltarex", testString)
            MsgBox("successful")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Upgrade carries user settings over from a previous application version. Clearing the
        ' flag makes this happen once per version.
        If My.Settings.UpdateRequired = True Then
            My.Settings.Upgrade()
            My.Settings.UpdateRequired = False
        End If
        ' FirstRun is set again by ResetButton2, so Timer3 also starts on the next launch after an
        ' application reset.
        If My.Settings.FirstRun = True Then Timer3.Enabled = True
        If My.Computer.Network.IsAvailable = True Then
            ToolStripStatusLabel4.Image = My.Resources._1385925708_bullet_green
            ' Only ever set to True here; if no network is found, the field keeps its prior value.
            NetworkAvailability = True
        End If

        ' Command() returns the raw command-line text, which is non-empty when a file is opened
        ' with the application.
        OpenWithFileDirectory = Command()
        If OpenWithFileDirectory <> "" Then
            OpenWithDialog.ShowDialog()
        End If

        FTPTextBox1.Text = My.Settings.FTPLink
        FTPTextBox2.Text = My.Settings.FTPUser
        FTPTextBox3.Text = My.Settings.FTPPass
        AppTextBox1.Text = My.Settings.LocalDir
        AppCheckBox1.Checked = My.Settings.OfflineMode
        AppCheckBox2.Checked = My.Settings.AllowOtherIdentifier
        CreateTextBox6.MaxDate = DateTime.Now.AddYears(10)
        EditTextBox6.MaxDate = DateTime.Now.AddYears(10)
        ' Only the create picker gets a minimum date. The edit picker can therefore still show a
        ' past date from an existing record.
        CreateTextBox6.MinDate = DateTime.Now

        If My.Settings.FailedUploadDestination Is Nothing Then
            ' Do nothing
        Else
            ' All three lists are restored when the destination list exists; they are saved
            ' together on close, so they are treated as present together.
            FilesNotUploadedDestination = New ArrayList(My.Settings.FailedUploadDestination)
            FilesNotUploadedSource = New ArrayList(My.Settings.FailedUploadSource)
            FilesNotUploadedNRIC = New ArrayList(My.Settings.FailedObfuscatedNRIC)

        End If

        ' Copies the left padding into the right slot, so the status strip gets equal side
        ' padding.
        StatusStrip1.Padding = New Padding(StatusStrip1.Padding.Left, StatusStrip1.Padding.Top, StatusStrip1.Padding.Left, StatusStrip1.Padding.Bottom)
        AboutLabel2.Text = "Version " + My.Application.Info.Version.ToString
    End Sub

    Private Sub AppButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppButton1.Click
        AppFolderBrowserDialog1.ShowDialog()
        ' Only a non-empty path replaces the current folder text.
        If AppFolderBrowserDialog1.SelectedPath <> Nothing Then AppTextBox1.Text = AppFolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub ResetButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetButton1.Click
        Dim result As MsgBoxResult = MsgBox("Are you sure you want to reset all FTP settings?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Confirmation")
        If result = MsgBoxResult.Yes Then
            ' The password box is not cleared, so its current text is saved as the password along
            ' with the defaults.
            FTPTextBox1.Text = "ftp://files.example/sda1/Meltarex"
            FTPTextBox2.Text = "ftpuser"
            My.Settings.FTPLink = FTPTextBox1.Text
            My.Settings.FTPUser = FTPTextBox2.Text
            My.Settings.FTPPass = FTPTextBox3.Text
            MsgBox("All FTP settings are now restored to their default values", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "FTP settings reset")
        End If
    End Sub

    Private Sub ResetButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetButton2.Click
        Dim result As MsgBoxResult = MsgBox("Are you sure you want to reset all application settings?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Confirmation")
        If result = MsgBoxResult.Yes Then
            ' These values reach the settings store only when the form closes, through
            ' Form1_FormClosing.
            AppCheckBox1.Checked = False
            AppCheckBox2.Checked = False
            AppTextBox1.Text = "D:\Meltarex"
            My.Settings.FirstRun = True
            MsgBox("All application settings are now restored to their default values", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Application settings reset")
        End If
    End Sub

    Private Sub FTPButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FTPButton2.Click

        ' Uses the same link checks as TestConnection but makes no network contact.
        If FTPTextBox1.Text.Length <= 6 Then
            MsgBox("Invalid server link format", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Failed")
        ElseIf FTPTextBox1.Text.Substring(0, 6) <> "ftp://" Then
            MsgBox("Invalid server link format", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Failed")
        Else
            Try
                ' The request is created only so that a malformed URI throws before anything is
                ' saved; Abort then releases it unused.
                Dim reqFTP As FtpWebRequest = DirectCast(FtpWebRequest.Create(FTPTextBox1.Text), FtpWebRequest)
                My.Settings.FTPLink = FTPTextBox1.Text
                My.Settings.FTPUser = FTPTextBox2.Text
                My.Settings.FTPPass = FTPTextBox3.Text
                MsgBox("Successfully saved FTP settings", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Success")
                reqFTP.Abort()
            Catch ex As Exception
                MsgBox("Invalid server link format", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Failed")
                Return
            End Try

        End If
    End Sub

    Private Sub FTPButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FTPButton1.Click
        ' Locks the inputs while the worker thread reads them; EnableFTP unlocks them when the
        ' test ends.
        FTPTextBox1.Enabled = False
        FTPTextBox2.Enabled = False
        FTPTextBox3.Enabled = False
        FTPButton1.Enabled = False
        FTPButton2.Enabled = False
        FTPButton1.Text = "Connecting..."
        TestConnectionThread = New Thread(AddressOf TestConnection)
        ' As a background thread, it does not keep the process alive if the form closes during a
        ' slow connection.
        TestConnectionThread.IsBackground = True
        TestConnectionThread.Start()
    End Sub

End Class
