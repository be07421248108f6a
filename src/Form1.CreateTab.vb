Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports System.Threading
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices.Marshal
Imports System.Security.Cryptography
Imports System.Net.Security
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class Form1
    Inherits Form

    Private Sub OnlineNewUpload()
        Dim UploadSuccess As Boolean
        Dim DirectoryReady As Boolean = False
        Try
            ' The folder on the server has the same name as the local per-ID folder, so the remote
            ' path mirrors the local folder and file layout.
            Dim request As FtpWebRequest = WebRequest.Create(My.Settings.FTPLink & "/" & StoreObfuscatedNRIC)
            request.Credentials = New NetworkCredential(My.Settings.FTPUser, My.Settings.FTPPass)
            request.Method = WebRequestMethods.Ftp.MakeDirectory
            Dim response As FtpWebResponse = request.GetResponse()
            response.Close()
            DirectoryReady = True
        Catch ex As WebException
            ' Matched on the status code and the words that .NET and Mono share; any other error
            ' falls to the generic branch.
            If ex.Message.Contains("(530)") Then
                ShowErrorMessage("Invalid network credentials" & vbNewLine & "Please check your network credentials then try again")
            ElseIf ex.Message.Contains("The remote name could not be resolved") Then
                ShowErrorMessage("Invalid server link" & vbNewLine & "Please check your server link then try again")
            ElseIf ex.Message.Contains("(550)") Then
                ' A 550 reply to MakeDirectory is taken to mean the folder already exists, which
                ' is the normal case from an ID's second record onward, so the upload still goes
                ' ahead. If the 550 came from missing permissions instead, the upload below fails
                ' and reports through its own 550 branch.
                DirectoryReady = True
            Else
                ShowErrorMessage("A fatal error occurred during web runtime" & vbNewLine & "Error: " & ex.Message)
            End If
        Catch ex As Exception
            ShowErrorMessage("A fatal error occurred during runtime" & vbNewLine & "Error: " & ex.Message)
        End Try

        ' If the directory step failed, DirectoryReady stays False, no upload is tried, and the
        ' file goes straight into the retry lists below.
        UploadSuccess = False
        If DirectoryReady = True Then
            Try
                ' The arguments mean no progress dialog, a 1000 ms connection timeout and no
                ' action on cancel. The local path is built the same way CreateOfflineFile built
                ' the path it wrote to.
                My.Computer.Network.UploadFile(AppTextBox1.Text & "\" & StoreObfuscatedNRIC & "\" & FileNameOutside, My.Settings.FTPLink & "/" & StoreObfuscatedNRIC & "/" & FileNameOutside, My.Settings.FTPUser, My.Settings.FTPPass, False, 1000, FileIO.UICancelOption.DoNothing)
                UploadSuccess = True
            Catch ex As WebException
                If ex.Message.Contains("(530)") Then
                    ShowErrorMessage("Invalid network credentials" & vbNewLine & "Please check your network credentials then try again")
                ElseIf ex.Message.Contains("The remote name could not be resolved") Then
                    ShowErrorMessage("Invalid server link" & vbNewLine & "Please check your server link then try again")
                ElseIf ex.Message.Contains("(550)") Then
                    ShowErrorMessage("Permissions error encountered or a file with same file name already exist" & vbNewLine & "Please check your FTP server then try again")
                Else
                    ShowErrorMessage("A fatal error occurred during runtime" & vbNewLine & "Error: " & ex.Message)
                End If
            Catch ex As Exception
                ShowErrorMessage("A fatal error occurred during runtime" & vbNewLine & "Error: " & ex.Message)
            End Try
        End If

        ' A success records nothing further; only failures leave an entry behind.
        If UploadSuccess = True Then

        Else
            ' The three lists are appended together so that index i in each describes the same
            ' file: its full local path, its path relative to the local directory, and its folder
            ' name.
            FilesNotUploadedSource.Add(AppTextBox1.Text & "\" & StoreObfuscatedNRIC & "\" & FileNameOutside)
            FilesNotUploadedDestination.Add(StoreObfuscatedNRIC & "\" & FileNameOutside)
            FilesNotUploadedNRIC.Add(StoreObfuscatedNRIC)
        End If

        ' Reached on every path, success or failure, so the create button does not stay disabled
        ' after the thread ends.
        EnableCreateButton1()
    End Sub

    ''' <summary>
    ''' Re-enables the create button after an upload. When called from the upload thread, it
    ''' re-invokes itself on the UI thread through Me.Invoke. The object array fills the single
    ''' parameter of ContextCallback, which this parameterless Sub ignores.
    ''' </summary>
    Private Sub EnableCreateButton1()
        If CreateButton1.InvokeRequired Then
            Me.Invoke(New ContextCallback(AddressOf EnableCreateButton1), New Object() {New Object()})
        Else
            CreateButton1.Enabled = True
            CreateButton1.Text = "Create Appointment"
        End If
    End Sub

    ''' <summary>
    ''' On the create tab, Enter looks up the entered ID's folder and copies the first two fields of
    ''' its newest record into CreateTextBox1 and CreateTextBox2. On the edit tab, Enter stands in
    ''' for a click on EditButton1. On any other tab, or after any exception, nothing happens.
    ''' </summary>
    Private Sub UITextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles UITextBox1.KeyDown
        Try
            ' The tab captions are compared including their padding spaces, so a caption change
            ' must be copied here exactly or this branch stops matching.
            If MainTabbingControl.SelectedTab.Text = "      Create appointment      " Then
                If e.KeyCode = Keys.Enter Then
                    Dim AllFiles As Object = Nothing
                    Dim FilesRead As Boolean = False
                    Try
                        ' GetFiles throws when this ID has no folder yet. FilesRead then stays
                        ' False and the name fields are cleared.
                        AllFiles = My.Computer.FileSystem.GetFiles(AppTextBox1.Text & "\" & ObfuscateString(UITextBox1.Text),
                                                                   FileIO.SearchOption.SearchTopLevelOnly, "*.meltarex")
                        FilesRead = True
                    Catch ex As Exception

                    End Try

                    If FilesRead = True Then
                        ' Only the bare file names are sorted, so the order depends on the
                        ' timestamp names alone and not on the folder path.
                        Dim NRICOnlyArray As New ArrayList
                        For Each name As String In AllFiles
                            NRICOnlyArray.Add(System.IO.Path.GetFileName(name))
                        Next
                        NRICOnlyArray.Sort()

                        If Not NRICOnlyArray.Count = 0 Then
                            ' Sorted timestamp names put the most recent record last. Read errors
                            ' here are swallowed by the outer Catch.
                            SplittedArray = Split(My.Computer.FileSystem.ReadAllText(AppTextBox1.Text & "\" & ObfuscateString(UITextBox1.Text) & "\" & NRICOnlyArray(NRICOnlyArray.Count - 1)), "#&%")
                            ' A record written by CreateOfflineFile holds ten fields between
                            ' eleven delimiters, counting the leading and trailing ones. Split
                            ' therefore yields twelve parts, with empty parts at indexes 0 and 11,
                            ' and indexes 1 and 2 hold the first two fields. Any other count
                            ' leaves the boxes untouched.
                            If SplittedArray.Count = 12 Then
                                CreateTextBox1.Text = SplittedArray(1)
                                CreateTextBox2.Text = SplittedArray(2)
                                ' Focus moves past the prefilled fields to the first one the user
                                ' still has to type.
                                CreateTextBox3.Focus()
                            End If
                        Else
                            CreateTextBox1.Text = Nothing
                            CreateTextBox2.Text = Nothing
                        End If
                    Else
                        CreateTextBox1.Text = Nothing
                        CreateTextBox2.Text = Nothing
                    End If
                End If
            ElseIf MainTabbingControl.SelectedTab.Text = "      Edit appointment      " Then
                If e.KeyCode = Keys.Enter Then
                    EditButton1.PerformClick()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' With ID checking on, a nine-character entry is turned to upper case, because TestNRIC
    ''' compares the prefix and check letters against upper-case letters only.
    ''' </summary>
    Private Sub UITextBox1_TextChanged(sender As Object, e As EventArgs) Handles UITextBox1.TextChanged
        If AppCheckBox2.Checked = False Then
            If UITextBox1.Text.Length = 9 Then
                UITextBox1.Text = UITextBox1.Text.ToUpper()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the shared ValidOrInvalid flag instead of returning a value, and callers read the flag
    ''' right after the call. The flag starts False, so any of these leaves it False: a wrong
    ''' length, an unknown first letter, a non-digit in positions 1 to 7 (whose conversion throws
    ''' into the empty Catch), or a wrong check letter.
    ''' </summary>
    Private Sub TestNRIC(ByVal NRIC As String)
        Try
            Dim testcaseST As Boolean = False
            Dim testcaseFG As Boolean = False

            ValidOrInvalid = False

            ' Only nine-character input is checked: a prefix letter, seven digits and a check
            ' letter.
            If NRIC.Length = 9 Then
                If NRIC.Substring(0, 1) = "S" Then
                    testcaseST = True
                ElseIf NRIC.Substring(0, 1) = "T" Then
                    testcaseST = True
                ElseIf NRIC.Substring(0, 1) = "F" Then
                    testcaseFG = True
                ElseIf NRIC.Substring(0, 1) = "G" Then
                    testcaseFG = True
                End If

                If testcaseST = True Then
                    Dim sum As Integer
                    Dim c1 As Integer = NRIC.Substring(1, 1)
                    Dim c2 As Integer = NRIC.Substring(2, 1)
                    Dim c3 As Integer = NRIC.Substring(3, 1)
                    Dim c4 As Integer = NRIC.Substring(4, 1)
                    Dim c5 As Integer = NRIC.Substring(5, 1)
                    Dim c6 As Integer = NRIC.Substring(6, 1)
                    Dim c7 As Integer = NRIC.Substring(7, 1)
                    Dim calculatedvalue As Integer
                    Dim expectedvalue As Integer
                    Dim ExpectedCheckCode As String = NRIC.Substring(8, 1)

                    ' The seven digits are weighted 2, 7, 6, 5, 4, 3, 2. For S1234567D:
                    ' 2+14+18+20+20+18+14 = 106, and 106 Mod 11 = 7. Then 11 - 7 = 4, and case 4
                    ' expects D, so the ID passes.
                    sum = (c1 * 2) + (c2 * 7) + (c3 * 6) + (c4 * 5) + (c5 * 4) + (c6 * 3) + (c7 * 2)
                    If NRIC.Substring(0, 1) = "T" Then
                        ' A T prefix adds 4 before the modulo. T1234567 gives 110, 110 Mod 11 = 0
                        ' and expectedvalue 11, so the check letter must be J.
                        sum = sum + 4
                    End If
                    calculatedvalue = sum Mod 11
                    ' Since sum Mod 11 lies in 0 to 10, expectedvalue always lies in 1 to 11, so
                    ' one of the eleven cases below always runs.
                    expectedvalue = 11 - calculatedvalue

                    Select Case expectedvalue
                        Case 1
                            If ExpectedCheckCode = "A" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                        Case 2
                            If ExpectedCheckCode = "B" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                        Case 3
                            If ExpectedCheckCode = "C" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                        Case 4
                            If ExpectedCheckCode = "D" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                        Case 5
                            If ExpectedCheckCode = "E" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                        Case 6
                            If ExpectedCheckCode = "F" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                        Case 7
                            If ExpectedCheckCode = "G" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                        Case 8
                            If ExpectedCheckCode = "H" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                        Case 9
                            If ExpectedCheckCode = "I" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                        Case 10
                            If ExpectedCheckCode = "Z" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                        Case 11
                            If ExpectedCheckCode = "J" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                    End Select
                End If

                ' F and G use the same weights, and G adds the same 4 that T adds, but the check
                ' letters come from a different table. F1234567 sums to 106, giving 4, so its
                ' check letter is N. G1234567 gives 110 and expectedvalue 11, so its check letter
                ' is X.
                If testcaseFG = True Then
                    Dim sum As Integer
                    Dim c1 As Integer = NRIC.Substring(1, 1)
                    Dim c2 As Integer = NRIC.Substring(2, 1)
                    Dim c3 As Integer = NRIC.Substring(3, 1)
                    Dim c4 As Integer = NRIC.Substring(4, 1)
                    Dim c5 As Integer = NRIC.Substring(5, 1)
                    Dim c6 As Integer = NRIC.Substring(6, 1)
                    Dim c7 As Integer = NRIC.Substring(7, 1)
                    Dim calculatedvalue As Integer
                    Dim expectedvalue As Integer
                    Dim ExpectedCheckCode As String = NRIC.Substring(8, 1)

                    sum = (c1 * 2) + (c2 * 7) + (c3 * 6) + (c4 * 5) + (c5 * 4) + (c6 * 3) + (c7 * 2)
                    If NRIC.Substring(0, 1) = "G" Then
                        sum = sum + 4
                    End If
                    calculatedvalue = sum Mod 11
                    expectedvalue = 11 - calculatedvalue

                    Select Case expectedvalue
                        Case 1
                            If ExpectedCheckCode = "K" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                        Case 2
                            If ExpectedCheckCode = "L" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                        Case 3
                            If ExpectedCheckCode = "M" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                        Case 4
                            If ExpectedCheckCode = "N" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                        Case 5
                            If ExpectedCheckCode = "P" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                        Case 6
                            If ExpectedCheckCode = "Q" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                        Case 7
                            If ExpectedCheckCode = "R" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                        Case 8
                            If ExpectedCheckCode = "T" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                        Case 9
                            If ExpectedCheckCode = "U" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                        Case 10
                            If ExpectedCheckCode = "W" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                        Case 11
                            If ExpectedCheckCode = "X" Then
                                ValidOrInvalid = True
                            Else
                                ValidOrInvalid = False
                            End If
                    End Select
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the record string and writes it to a new timestamp-named file in the per-ID folder.
    ''' Only if that write succeeds does it fill the QR fields, clear the form and either queue or
    ''' start the upload.
    ''' </summary>
    Private Sub CreateOfflineFile()
        ' The layout is a delimiter, then each of ten fields followed by a delimiter. The eighth
        ' field is the current date and time built here, not CreateTextBox8, in day-month-year
        ' order without zero padding, for example 5-1-2024 followed by the time.
        ' UITextBox1_KeyDown relies on this layout giving exactly twelve parts.
        Dim FinalCreateString As String = ("#&%" & CreateTextBox1.Text & "#&%" & CreateTextBox2.Text & "#&%" & CreateTextBox3.Text & "#&%" &
                                           CreateTextBox4.Text & "#&%" & CreateTextBox5.Text & "#&%" & CreateTextBox6.Text & "#&%" & CreateTextBox7.Text & "#&%" &
                                           DateAndTime.Day(Now) & "-" & Month(Now) & "-" & Year(Now) & " " & TimeValue(Now) & "#&%" & CreateTextBox9.Text & "#&%" &
                                           CreateTextBox10.Text & "#&%")
        Dim FileCreation As Boolean = False
        ' The name is the time to the second, yyyyMMddHHmmss, for example 20240105093007.meltarex.
        ' Names therefore sort in time order. A second record for the same ID within the same
        ' second overwrites the first, because WriteAllText is called with append False.
        Dim NewFileName As String = Format(Date.Now, "yyyyMMddHHmmss") & ".meltarex"
        FileNameOutside = NewFileName

        Try
            ' CreateDirectory does nothing if the folder already exists, so later records of the
            ' same ID land next to the earlier ones.
            My.Computer.FileSystem.CreateDirectory(AppTextBox1.Text & "\" & ObfuscateString(UITextBox1.Text))
            My.Computer.FileSystem.WriteAllText(AppTextBox1.Text & "\" & ObfuscateString(UITextBox1.Text) & "\" & NewFileName, FinalCreateString, False)
            FileCreation = True
        Catch ex As DirectoryNotFoundException
            ShowErrorMessage("Directory specified not found" & vbNewLine & "Please check the local directory in the Settings tab and try again")
        Catch ex As IOException
            ' DirectoryNotFoundException derives from IOException, so its handler must stay above
            ' this one to be reached.
            ShowErrorMessage("Disk space full" & vbNewLine & "Please change your local directory to another with sufficient disk space")
        Catch ex As UnauthorizedAccessException
            ShowErrorMessage("You do not enough priviledge to read or write in the designated directory" & vbNewLine & "Please change your local directory to another with read and write permission")
        Catch ex As Exception
            ShowErrorMessage("Fatal error" & vbNewLine & "Please contact the developers immediately" & vbNewLine & "Error: " & ex.Message)
        End Try

        If FileCreation = True Then
            ' The full record string, passed through BuildAES256, becomes the offline QR text.
            OfflineQRGraphic.Text = BuildAES256(FinalCreateString)

            If AppCheckBox1.Checked = False Then
                ' The online QR text is built from the server path of the same file, composed the
                ' same way OnlineNewUpload composes its upload target.
                OnlineQRGraphic.Text = BuildAES256(My.Settings.FTPLink & "/" & ObfuscateString(UITextBox1.Text) & "/" & NewFileName)
            End If

            ' Captured before UITextBox1 is cleared below. OnlineNewUpload and the retry lists
            ' read this field instead of the text box, which is empty by then.
            StoreObfuscatedNRIC = ObfuscateString(UITextBox1.Text)

            CreateTextBox1.Text = Nothing
            CreateTextBox2.Text = Nothing
            CreateTextBox3.Text = Nothing
            CreateTextBox4.Text = Nothing
            ' The form returns to its defaults: "None" in the fifth field and the current time in
            ' both date pickers.
            CreateTextBox5.Text = "None"
            CreateTextBox6.Value = Date.Now
            CreateTextBox7.Value = Date.Now
            CreateTextBox9.Text = Nothing
            CreateTextBox10.Text = Nothing
            UITextBox1.Text = Nothing

            If AppCheckBox1.Checked = True Then

            Else
                ' Without a network no upload is tried at all; the file is queued in the same
                ' three lists as a failed upload.
                If NetworkAvailability = False Then
                    FilesNotUploadedSource.Add(AppTextBox1.Text & "\" & StoreObfuscatedNRIC & "\" & FileNameOutside)
                    FilesNotUploadedDestination.Add(StoreObfuscatedNRIC & "\" & FileNameOutside)
                    FilesNotUploadedNRIC.Add(StoreObfuscatedNRIC)
                    ShowErrorMessage("I cannot detect any network connection" & vbNewLine & "Please make sure you are connected to the Internet and try again")
                Else
                    ' The button stays disabled and relabelled until OnlineNewUpload calls
                    ' EnableCreateButton1 at its end. IsBackground lets the application exit while
                    ' an upload is still running.
                    CreateButton1.Enabled = False
                    CreateButton1.Text = "Generating file and uploading..."
                    OnlineNewUploadThread = New Threading.Thread(AddressOf OnlineNewUpload)
                    OnlineNewUploadThread.IsBackground = True
                    OnlineNewUploadThread.Start()
                End If
            End If
        Else
            ' In offline mode the message from the Catch handler is the only one shown.
            If AppCheckBox1.Checked = False Then
                ShowErrorMessage("File creation failed, aborting any online instructions" & vbNewLine & "Please resolve the problem and try again")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The checks run in this order: blank fields, then the ID checksum unless AppCheckBox2 allows
    ''' any identifier, then a scan for the delimiter, then a confirmation dialog. CreateOfflineFile
    ''' is called only when all of them pass.
    ''' </summary>
    Private Sub CreateButton1_Click(sender As Object, e As EventArgs) Handles CreateButton1.Click
        Dim allcheck As Boolean = False
        If CheckCreateTabEmpty() > 0 Then
            If CheckCreateTabEmpty() = 1 Then
                MsgBox("You have " & CheckCreateTabEmpty() & " field left empty", MsgBoxStyle.Information, "Blank field")
            Else
                MsgBox("You have " & CheckCreateTabEmpty() & " fields left empty", MsgBoxStyle.Information, "Blank fields")
            End If
        Else
            If AppCheckBox2.Checked = False Then
                TestNRIC(UITextBox1.Text)
                If ValidOrInvalid = True Then
                    allcheck = True
                Else
                    MsgBox("Invalid NRIC detected" & vbNewLine & "You can chose to use your own unique identifier" & vbNewLine & "Go to Settings, then check 'Allow other unique identifier than NRIC'", MsgBoxStyle.Critical, "Error")
                End If
            Else
                MsgBox("You have allowed other unique identifier" & vbNewLine & "Therefore, no checking of NRIC is done", MsgBoxStyle.Information, "Information")
                allcheck = True
            End If
        End If

        If allcheck = True Then
            Dim newAppt As String = CreateTextBox1.Text & CreateTextBox2.Text & CreateTextBox3.Text & CreateTextBox4.Text &
                                    CreateTextBox5.Text & CreateTextBox6.Text & CreateTextBox7.Text & CreateTextBox8.Text &
                                    CreateTextBox9.Text & CreateTextBox10.Text
            ' A field containing the record delimiter would shift the split positions when the
            ' record is read back, so such input is refused. The scan includes CreateTextBox8,
            ' even though the record stores its own timestamp in that place.
            If newAppt.Contains("#&%") Then
                MsgBox("Invalid data found in your appointment entry", MsgBoxStyle.Critical, "Fatal error")
            Else
                Dim finalconfirmation As New CreationConfirmationDialog()
                finalconfirmation.ShowDialog()

                ' YesOrNo is read after ShowDialog returns, so it holds the choice the user made
                ' before the dialog closed.
                If finalconfirmation.YesOrNo = True Then
                    CreateOfflineFile()
                Else
                    MsgBox("Create operation aborted", MsgBoxStyle.Information, "Aborted")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switching between checked and free identifiers clears the box and sets its limit. Free
    ''' identifiers get 30 characters; checked ones get 9, the only length TestNRIC accepts.
    ''' </summary>
    Private Sub AppCheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles AppCheckBox2.CheckedChanged
        If AppCheckBox2.Checked = True Then
            UITextBox1.Text = Nothing
            UITextBox1.MaxLength = 30
        Else
            UITextBox1.Text = Nothing
            UITextBox1.MaxLength = 9
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Shows the live date and time in the same day-month-year format that CreateOfflineFile
        ' stores in the eighth field.
        CreateTextBox8.Text = DateAndTime.Day(Now) & "-" & Month(Now) & "-" & Year(Now) & " " & TimeValue(Now)
    End Sub

    ''' <summary>
    ''' Offline mode disables the FTP settings and hides the online QR. CreateOfflineFile reads the
    ''' same checkbox to skip the online QR text and the upload.
    ''' </summary>
    Private Sub AppCheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles AppCheckBox1.CheckedChanged
        If AppCheckBox1.Checked = True Then
            Me.Text = "Meltarex QR Data Manager (Offline mode)"
            FTPSettings.Enabled = False
            OnlineQRGraphic.Visible = False
        Else
            Me.Text = "Meltarex QR Data Manager"
            FTPSettings.Enabled = True
            OnlineQRGraphic.Visible = True
        End If
    End Sub

    Private Sub CreateLabel11_Click(sender As Object, e As EventArgs)
        ' Opens the default instance of Form2; Show returns at once without waiting for that form
        ' to close.
        Form2.Show()
    End Sub

End Class
