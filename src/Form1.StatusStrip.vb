' Gives Form1 its status-strip hints, a pair of AES string helpers and the Edit-tab appointment
' loader. Most handlers write a context hint into ToolStripStatusLabel1 on hover, and several pick
' their text from shared form state: AppCheckBox1 (offline mode when checked), AppCheckBox2,
' NetworkAvailability, EditingSessionStatus and the FilesNotUploadedSource count. Selecting an
' appointment in ColorListBox1 either reads the local .meltarex file, splits it on "#&%" into
' twelve fields and fills the edit boxes, or in online mode hands the selection to
' DownloadFileAndSplit on a background thread. AESEncryption and AESDecryption pair up: text
' encrypted with one key and IV comes back only through the other with the same pair, and both
' report any failure as an empty string.
Imports System.Net.NetworkInformation
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Render
Imports System.IO
Imports System.Security.Cryptography
Imports Gma.QrCodeNet.Encoding.Windows.Forms
Imports System.Text
Imports System.Security
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    'This region containes functions that display messages on StatusStrip1
#Region "Status Strip Functions"
    Private Sub CreateLabel11_MouseHover(sender As Object, e As EventArgs)
        ToolStripStatusLabel1.Text = "Click to open the re-upload window"
    End Sub
    ''' <summary>
    ''' The hint reads the quality live from ErrorCorrectLevel, so it stays correct after a click
    ''' changes the level.
    ''' </summary>
    Private Sub OnlineQRGraphic_MouseHover(sender As Object, e As EventArgs) Handles OnlineQRGraphic.MouseHover
        ToolStripStatusLabel1.Text = "Click to change Online QR quality (Currently: " + OnlineQRGraphic.ErrorCorrectLevel.ToString + ")"
    End Sub
    Private Sub OfflineQRGraphic_MouseHover(sender As Object, e As EventArgs) Handles OfflineQRGraphic.MouseHover
        ToolStripStatusLabel1.Text = "Click to change Offline QR quality (Currently: " + OfflineQRGraphic.ErrorCorrectLevel.ToString + ")"
    End Sub
    ''' <summary>
    ''' A checked AppCheckBox1 means offline mode, so the hint names the one QR kind that mode
    ''' produces.
    ''' </summary>
    Private Sub UIButton1_MouseHover(sender As Object, e As EventArgs)
        If AppCheckBox1.Checked = False Then
            ToolStripStatusLabel1.Text = "Print QR code, only Online QR will be printed"
        Else
            ToolStripStatusLabel1.Text = "Print QR code, only Offine QR will be printed"
        End If
    End Sub
    Private Sub CreateButton1_MouseHover(sender As Object, e As EventArgs) Handles CreateButton1.MouseHover
        ToolStripStatusLabel1.Text = "Create appointment based on the information entered above"
    End Sub
    ''' <summary>
    ''' The hint follows AppCheckBox2: unchecked expects an NRIC, checked expects a free-form unique
    ''' identifier.
    ''' </summary>
    Private Sub UITextBox1_MouseHover(sender As Object, e As EventArgs) Handles UITextBox1.MouseHover
        If AppCheckBox2.Checked = False Then
            ToolStripStatusLabel1.Text = "Input a valid patient's NRIC with either S, F, T or G prefix"
        Else
            ToolStripStatusLabel1.Text = "Input a valid patient's unique identifier"
        End If
    End Sub
    ''' <summary>
    ''' The hint text invites a click only while uploads are pending, and the re-upload window opens
    ''' only in that same case, so a click on any other message does nothing.
    ''' </summary>
    Private Sub ToolStripStatusLabel1_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel1.Click
        If FilesNotUploadedSource.Count > 0 Then
            Form2.Show()
        End If
    End Sub
    ''' <summary>
    ''' EditTab, SettingsTab and AboutTab share this logic, so a wording change must be made in all
    ''' three. Pending uploads take priority over the editing-session and welcome messages.
    ''' </summary>
    Private Sub EditTab_MouseHover(sender As Object, e As EventArgs) Handles EditTab.MouseHover
        If FilesNotUploadedSource.Count = 0 Then
            If EditingSessionStatus = True Then
                ToolStripStatusLabel1.Text = "Editing session is currently editing appointment for " + UnObfuscateString(StoreEditObfuscatedNRIC)
            Else
                ToolStripStatusLabel1.Text = "Welcome to Meltarex QR Data Manager, Version " + My.Application.Info.Version.ToString()
            End If
        Else
            If FilesNotUploadedSource.Count = 1 Then
                ToolStripStatusLabel1.Text = "You have 1 file pending upload. Click here to open the re-upload window"
            ElseIf FilesNotUploadedSource.Count >= 1 Then
                ToolStripStatusLabel1.Text = "You have " & FilesNotUploadedSource.Count & " files pending upload. Click here to open the re-upload window"
            End If
        End If
    End Sub
    Private Sub SettingsTab_MouseHover(sender As Object, e As EventArgs) Handles SettingsTab.MouseHover
        If FilesNotUploadedSource.Count = 0 Then
            If EditingSessionStatus = True Then
                ToolStripStatusLabel1.Text = "Editing session is currently editing appointment for " + UnObfuscateString(StoreEditObfuscatedNRIC)
            Else
                ToolStripStatusLabel1.Text = "Welcome to Meltarex QR Data Manager, Version " + My.Application.Info.Version.ToString()
            End If
        Else
            If FilesNotUploadedSource.Count = 1 Then
                ToolStripStatusLabel1.Text = "You have 1 file pending upload. Click here to open the re-upload window"
            ElseIf FilesNotUploadedSource.Count >= 1 Then
                ToolStripStatusLabel1.Text = "You have " & FilesNotUploadedSource.Count & " files pending upload. Click here to open the re-upload window"
            End If
        End If
    End Sub
    Private Sub AboutTab_MouseHover(sender As Object, e As EventArgs) Handles AboutTab.MouseHover
        If FilesNotUploadedSource.Count = 0 Then
            If EditingSessionStatus = True Then
                ToolStripStatusLabel1.Text = "Editing session is currently editing appointment for " + UnObfuscateString(StoreEditObfuscatedNRIC)
            Else
                ToolStripStatusLabel1.Text = "Welcome to Meltarex QR Data Manager, Version " + My.Application.Info.Version.ToString()
            End If
        Else
            If FilesNotUploadedSource.Count = 1 Then
                ToolStripStatusLabel1.Text = "You have 1 file pending upload. Click here to open the re-upload window"
            ElseIf FilesNotUploadedSource.Count >= 1 Then
                ToolStripStatusLabel1.Text = "You have " & FilesNotUploadedSource.Count & " files pending upload. Click here to open the re-upload window"
            End If
        End If
    End Sub
    Private Sub EditListBox1_MouseHover(sender As Object, e As EventArgs)
        ToolStripStatusLabel1.Text = "Select the appointment that you want to edit with the newest appointment at the bottom"
    End Sub
    Private Sub EditButton1_MouseHover(sender As Object, e As EventArgs) Handles EditButton1.MouseHover
        ToolStripStatusLabel1.Text = "Show all appointments for a patient"
    End Sub
    Private Sub EditButton2_MouseHover(sender As Object, e As EventArgs) Handles EditButton2.MouseHover
        ' The hint follows the mode: online saves also go to the FTP server and produce both QR
        ' codes, offline saves produce only the Offline QR.
        If AppCheckBox1.Checked = False Then
            ToolStripStatusLabel1.Text = "Save changes, update to FTP server then generate QR codes"
        Else
            ToolStripStatusLabel1.Text = "Save changes, then generate Offline QR code"
        End If
    End Sub
    Private Sub EditButton3_MouseHover(sender As Object, e As EventArgs) Handles EditButton3.MouseHover
        ToolStripStatusLabel1.Text = "Deletes the selected appointment"
    End Sub
    Private Sub FTPButton1_MouseHover(sender As Object, e As EventArgs) Handles FTPButton1.MouseHover
        ToolStripStatusLabel1.Text = "Test your FTP settings"
    End Sub
    Private Sub FTPButton2_MouseHover(sender As Object, e As EventArgs) Handles FTPButton2.MouseHover
        ToolStripStatusLabel1.Text = "Saves and apply your FTP settings"
    End Sub
    Private Sub FTPSettings_MouseHover(sender As Object, e As EventArgs) Handles FTPSettings.MouseHover
        ToolStripStatusLabel1.Text = "Configure your FTP server settings"
    End Sub
    Private Sub ResetButton1_MouseHover(sender As Object, e As EventArgs) Handles ResetButton1.MouseHover
        ToolStripStatusLabel1.Text = "Restore and apply your FTP server settings to application default values"
    End Sub
    Private Sub ResetButton2_MouseHover(sender As Object, e As EventArgs) Handles ResetButton2.MouseHover
        ToolStripStatusLabel1.Text = "Restore and apply your application settings to application default values"
    End Sub
    Private Sub ApplicationSettings_MouseHover(sender As Object, e As EventArgs) Handles ApplicationSettings.MouseHover
        ToolStripStatusLabel1.Text = "Configure your application settings"
    End Sub
    Private Sub AppCheckBox1_MouseHover(sender As Object, e As EventArgs) Handles AppCheckBox1.MouseHover
        If AppCheckBox1.Checked = True Then
            ToolStripStatusLabel1.Text = "Change application to online mode"
        Else
            ToolStripStatusLabel1.Text = "Change application to offline mode"
        End If
    End Sub
    Private Sub AppCheckBox2_MouseHover(sender As Object, e As EventArgs) Handles AppCheckBox2.MouseHover
        If AppCheckBox2.Checked = True Then
            ToolStripStatusLabel1.Text = "Enable NRIC verification and disable unique identifier"
        Else
            ToolStripStatusLabel1.Text = "Disable NRIC verification and enable unique identifier"
        End If
    End Sub
    Private Sub AppButton1_MouseHover(sender As Object, e As EventArgs) Handles AppButton1.MouseHover
        ToolStripStatusLabel1.Text = "Change your local directory"
    End Sub
    Private Sub AppTextBox1_MouseHover(sender As Object, e As EventArgs) Handles AppTextBox1.MouseHover
        ToolStripStatusLabel1.Text = "This is your current setting for local directory"
    End Sub
    ''' <summary>
    ''' NetworkAvailability is read as it stands and is not refreshed here, so the hint describes
    ''' the last known state and matches the dot's colour.
    ''' </summary>
    Private Sub ToolStripStatusLabel4_MouseHover(sender As Object, e As EventArgs) Handles ToolStripStatusLabel4.MouseHover
        If NetworkAvailability = True Then
            ToolStripStatusLabel1.Text = "Green: Application have detected that you are currently connected to a network"
        Else
            ToolStripStatusLabel1.Text = "Red: Application have detected that you are NOT connected to any network"
        End If
    End Sub
    ''' <summary>
    ''' Opens the most recently written appointment: it searches every subfolder of the local
    ''' directory for .meltarex files and takes the one with the latest LastWriteTime.
    ''' </summary>
    Private Sub ShowLastModifiedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowLastModifiedToolStripMenuItem.Click
        Try
            Dim root As DirectoryInfo = New DirectoryInfo(AppTextBox1.Text)
            Dim tarray() As FileInfo = root.GetFiles("*.meltarex", System.IO.SearchOption.AllDirectories)
            ' FirstOrDefault yields Nothing when no file matched, which leads to the "no
            ' appointment" message below instead of an empty search.
            Dim file = (From x As FileInfo In tarray
                        Order By x.LastWriteTime Descending).FirstOrDefault()
            Dim FileOrNot As Boolean = False
            ' With no file found, file is Nothing and reading DirectoryName throws. This inner
            ' Catch turns that into an information message, and the flag keeps the dialog closed.
            Try
                ' OpenWithDialog reads this shared field, so it must be set before ShowDialog.
                OpenWithFileDirectory = file.DirectoryName + "\" + file.Name
                FileOrNot = True
            Catch ex As Exception
                MsgBox("There's no appointment to display", MsgBoxStyle.Information, "No appointment")
                FileOrNot = False
            End Try
            If FileOrNot = True Then
                OpenWithDialog.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox("Fatal error occurred" + vbCrLf + "You might want to check your directory then try again", MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    Private Sub ToolStripDropDownButton1_MouseHover(sender As Object, e As EventArgs) Handles ToolStripDropDownButton1.MouseHover
        ToolStripStatusLabel1.Text = "More options"
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        DeltaUpload()
    End Sub
    ''' <summary>
    ''' Opening the menu hides the first-run balloon, stops its timer so it cannot reappear, and
    ''' sets My.Settings.FirstRun to False.
    ''' </summary>
    Private Sub ToolStripDropDownButton1_Click(sender As Object, e As EventArgs) Handles ToolStripDropDownButton1.Click
        BalloonHint.Hide(StatusStrip1)
        Timer3.Enabled = False
        My.Settings.FirstRun = False
    End Sub
    ''' <summary>
    ''' Runs as a one-shot timer: it shows the "Click for more options" balloon below the strip at
    ''' 80% of its height and then disables itself.
    ''' </summary>
    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        Me.BalloonHint.IsBalloon = True
        Me.BalloonHint.ToolTipTitle = "Info"
        Me.BalloonHint.ToolTipIcon = ToolTipIcon.Info
        BalloonHint.Show(String.Empty, StatusStrip1, 0)
        BalloonHint.Show("Click for more options", StatusStrip1, 10, CInt(Me.StatusStrip1.Height * 0.8))
        Timer3.Enabled = False
    End Sub
    ''' <summary>
    ''' Builds one string from the computer name plus the physical address of every network
    ''' interface. It then looks for three fixed addresses and greets the matching administrator.
    ''' </summary>
    Private Sub UtilitiesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UtilitiesToolStripMenuItem.Click
        Dim ComputerName As String = My.Computer.Name + vbCrLf
        Try
            ' A failure while listing interfaces is shown but does not stop the check, so the
            ' lookup still runs on the computer name alone.
            Dim Interfaces() As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces()
            For Each NI As NetworkInterface In Interfaces
                ComputerName += vbCrLf + NI.GetPhysicalAddress.ToString
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Dim FinalComputer As String = Nothing

        If ComputerName.Contains("8C736EDFEA8E") Then
            FinalComputer = "Alex Morgan"
        ElseIf ComputerName.Contains("8C736EB435D9") Then
            FinalComputer = "Sam Rivera"
        ElseIf ComputerName.Contains("E4D53DF4DDEB") Then
            FinalComputer = "Jordan Blake"
        End If

        ' After a successful match the handler detaches itself, so later clicks on the menu do
        ' nothing until the form is created again.
        If FinalComputer <> Nothing Then
            MsgBox("Hi, " + FinalComputer + " (Administrator)" + vbCrLf + "Additional featues will be available to you as they become" + vbCrLf + "available", MsgBoxStyle.Information, "Verified")
            RemoveHandler UtilitiesToolStripMenuItem.Click, AddressOf UtilitiesToolStripMenuItem_Click
        Else
            MsgBox("Your computer is not authorized to access this menu", MsgBoxStyle.Information, "Verification failed")
        End If
    End Sub
    ''' <summary>
    ''' Counts clicks on the network dot: every third click shows the message and resets the
    ''' counter, so the cycle repeats.
    ''' </summary>
    Private Sub ToolStripStatusLabel4_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel4.Click
        NetworkDotClickCount += 1
        If NetworkDotClickCount = 3 Then
            MsgBox("You found the easter egg" + vbCrLf + "Due to security reasons, the encryption and decryption test was removed", MsgBoxStyle.Information, "Easter egg found")
            NetworkDotClickCount = 0
        End If
    End Sub
#End Region

    'This region containes definitions and functions that used to encrypt and decrypt strings
#Region "Encryption and Decryption of File Content"

    ''' <summary>
    ''' Encrypts UTF-8 text with Rijndael in CBC mode with PKCS7 padding and returns Base64. The key
    ''' string must encode to 32 bytes and the IV to 16, or assigning them throws and an empty
    ''' string comes back.
    ''' </summary>
    Private Function AESEncryption(input As String, key As String, iv As String) As String
        Dim AesAlgorithm As New RijndaelManaged
        Dim StoreCiphertext As String = ""
        Try
            AesAlgorithm.KeySize = 256
            AesAlgorithm.Mode = CipherMode.CBC
            AesAlgorithm.Padding = PaddingMode.PKCS7

            ' Assigning Key sets the effective key size from the byte count, so a 16- or 24-byte
            ' key also works and silently overrides the 256 set above.
            AesAlgorithm.Key = Encoding.UTF8.GetBytes(key)
            AesAlgorithm.IV = Encoding.UTF8.GetBytes(iv)
            Dim Transform As ICryptoTransform = AesAlgorithm.CreateEncryptor
            Dim PlainBytes() As Byte
            PlainBytes = Encoding.UTF8.GetBytes(input)
            Dim CipherBytes() As Byte
            ' PKCS7 always adds padding. For example, 11 plaintext bytes become one 16-byte block
            ' (24 Base64 chars), and exactly 16 bytes become 32 bytes (44 chars).
            CipherBytes = Transform.TransformFinalBlock(PlainBytes, 0, PlainBytes.Length)
            StoreCiphertext = Convert.ToBase64String(CipherBytes)
        Catch ex As Exception
        End Try
        Return StoreCiphertext
    End Function
    ''' <summary>
    ''' Reverses AESEncryption, and needs its Base64 output with the same key and IV. Bad Base64, a
    ''' wrong key or IV, or a padding mismatch all return an empty string.
    ''' </summary>
    Private Function AESDecryption(input As String, key As String, iv As String) As String
        Dim AesAlgorithm As New RijndaelManaged
        Dim StorePlaintext As String = ""
        Try
            AesAlgorithm.KeySize = 256
            AesAlgorithm.Mode = CipherMode.CBC
            AesAlgorithm.Padding = PaddingMode.PKCS7

            AesAlgorithm.Key = Encoding.UTF8.GetBytes(key)
            AesAlgorithm.IV = Encoding.UTF8.GetBytes(iv)
            Dim Transform As ICryptoTransform = AesAlgorithm.CreateDecryptor
            Dim CipherBytes() As Byte
            ' Input that is not valid Base64 throws here, before any decryption is attempted.
            CipherBytes = Convert.FromBase64String(input)
            Dim PlainBytes() As Byte
            PlainBytes = Transform.TransformFinalBlock(CipherBytes, 0, CipherBytes.Length)
            StorePlaintext = Encoding.UTF8.GetString(PlainBytes)
        Catch ex As Exception
        End Try
        Return StorePlaintext
    End Function
#End Region

    'This region contains procedures that downloads file and list the files in Edit Tab
#Region "Procedure of Edit Tab"

    Private Sub ColorListBox1_MouseHover(sender As Object, e As EventArgs) Handles ColorListBox1.MouseHover
        ToolStripStatusLabel1.Text = "Displays all appointment for a particular patient, with the most recent at the top"
    End Sub

    Private Sub ColorListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ColorListBox1.SelectedIndexChanged
        ' Offline mode reads the file straight from the local directory, and online mode downloads
        ' it first.
        If AppCheckBox1.Checked = True Then
            StoreEditObfuscatedNRICandItem = StoreEditObfuscatedNRIC + "\" + Split(ColorListBox1.SelectedItem.Text, vbCrLf)(1)

            Dim ReadSuccess As Boolean = False

            Try
                ' The file stores its fields in one line separated by "#&%". SplittedArray is
                ' form-level state that later editing steps share.
                SplittedArray = Split(My.Computer.FileSystem.ReadAllText(AppTextBox1.Text + "\" + StoreEditObfuscatedNRICandItem), "#&%")
                ReadSuccess = True
            Catch ex As Exception
                EditingFields.Enabled = False
                EditButton2.Enabled = False
                MsgBox("File not found on your computer under the specified directory" + vbCrLf + "Please refresh your file list then try again", MsgBoxStyle.Critical, "Error")
            End Try

            If ReadSuccess = True Then
                ' A valid file has exactly 12 fields. Fields 1 to 10 fill the editors, while
                ' fields 0 and 11 are kept but not shown.
                If SplittedArray.Count = 12 Then

                    CorruptedFile = False

                    Try
                        ' Field 6 holds the date as day-month-year with dashes, so parts 0, 1 and
                        ' 2 are passed in reverse as year, month and day to DateTime.
                        Dim ParseDate() As String = SplittedArray(6).Split("-"c)

                        ' A non-numeric part or an impossible day or month throws here, before any
                        ' box is filled, so a bad date leaves the editors unchanged and marks the
                        ' file as corrupted.
                        Dim combinedDate As Date = New DateTime(CInt(ParseDate(2)), CInt(ParseDate(1)), CInt(ParseDate(0)))

                        EditTextBox1.Text = SplittedArray(1)
                        EditTextBox2.Text = SplittedArray(2)
                        EditTextBox3.Text = SplittedArray(3)
                        EditTextBox4.Text = SplittedArray(4)
                        EditTextBox5.Text = SplittedArray(5)
                        ' The picker takes the date as its Value: Mono's picker parses Text only in
                        ' its own display format.
                        EditTextBox6.Value = combinedDate
                        EditTextBox7.Text = SplittedArray(7)
                        EditTextBox8.Text = SplittedArray(8)
                        EditTextBox9.Text = SplittedArray(9)
                        EditTextBox10.Text = SplittedArray(10)

                    Catch ex As Exception
                        ' Deleting stays possible after a parse failure, so a broken appointment
                        ' can still be removed.
                        CorruptedFile = True

                        EditButton2.Enabled = False
                        EditButton3.Enabled = True
                        EditingFields.Enabled = False
                        MsgBox("Corrupted .meltarex file detected", MsgBoxStyle.Critical, "Error")
                    End Try

                    If CorruptedFile = False Then
                        ' The QR text is built from all 12 fields joined back with the same
                        ' separator, so it carries exactly what the file held.
                        OfflineQRGraphic.Text = BuildAES256(String.Join("#&%", SplittedArray))
                        EditButton2.Enabled = True
                        EditButton3.Enabled = True
                        EditingFields.Enabled = True
                    End If
                Else
                    EditButton2.Enabled = False
                    EditButton3.Enabled = True
                    EditingFields.Enabled = False
                    MsgBox("Corrupted .meltarex file detected", MsgBoxStyle.Critical, "Error")
                End If
            End If
        Else
            ' Online loading needs the last known network state to be up before it tries any
            ' download.
            If NetworkAvailability = False Then
                MsgBox("I cannot detect any network connection" + vbCrLf + "Please make sure you are connected to the Internet and try again", MsgBoxStyle.Critical, "Failed")
            Else
                Try
                    ' Only entries naming a .meltarex file start a download.
                    If ColorListBox1.SelectedItem.Text.Contains(".meltarex") Then
                        ' Disabling the list stops another selection from starting a second
                        ' download while this thread runs. Focus moves to EditButton1 because the
                        ' list can no longer hold it.
                        ColorListBox1.Enabled = False
                        EditButton1.Focus()

                        ' Two forms of the same path are kept: a backslash form for the local file
                        ' and a slash form for the server path.
                        StoreEditObfuscatedNRICandItem = StoreEditObfuscatedNRIC + "\" + Split(ColorListBox1.SelectedItem.Text, vbCrLf)(1)
                        StoreEditObfuscatedNRICandItemSlash = StoreEditObfuscatedNRIC + "/" + Split(ColorListBox1.SelectedItem.Text, vbCrLf)(1)

                        ' The download runs on a background thread, so it does not block the UI
                        ' and does not keep the process alive on exit.
                        DownloadFileAndSplitThread = New Thread(AddressOf DownloadFileAndSplit)
                        DownloadFileAndSplitThread.IsBackground = True

                        DownloadFileAndSplitThread.Start()
                    Else
                        MsgBox("Fatal error encountered" + vbCrLf + "There is not supposed to be any item here without .meltarex" + vbCrLf + "Please contact the developers about this error immediately", MsgBoxStyle.Critical, "Error")
                    End If
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    Private Sub PrintQRToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintQRToolStripMenuItem.Click
        PrintQR.ShowDialog()
    End Sub

    'This region containes some small errors handler
#Region "Small Errors"
    Private Sub AboutLinkLabel1_MouseHover(sender As Object, e As EventArgs) Handles AboutLinkLabel1.MouseHover
        ToolStripStatusLabel1.Text = "Open the official website with your default browser"
    End Sub

    Private Sub AboutLinkLabel2_MouseHover(sender As Object, e As EventArgs) Handles AboutLinkLabel2.MouseHover
        ToolStripStatusLabel1.Text = "Compose a new email to the developer with your default email client"
    End Sub

    Private Sub TextBox1_MouseHover(sender As Object, e As EventArgs) Handles TextBox1.MouseHover
        ToolStripStatusLabel1.Text = "License information for Meltarex QR Data Manager"
    End Sub

    ''' <summary>
    ''' The hint gives the expected address form: the ftp scheme and host, with an optional port.
    ''' </summary>
    Private Sub FTPTextBox1_MouseHover(sender As Object, e As EventArgs) Handles FTPTextBox1.MouseHover
        ToolStripStatusLabel1.Text = "Link format, eg. ftp://<FTP URL><:PORT> Leave port blank if default"
    End Sub

    Private Sub FTPTextBox2_MouseHover(sender As Object, e As EventArgs) Handles FTPTextBox2.MouseHover
        ToolStripStatusLabel1.Text = "Username for the FTP server"
    End Sub

    Private Sub FTPTextBox3_MouseHover(sender As Object, e As EventArgs) Handles FTPTextBox3.MouseHover
        ToolStripStatusLabel1.Text = "Password for the FTP server"
    End Sub

#End Region
#End Region


End Class
