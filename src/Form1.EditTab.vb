' Drives the edit-appointment tab: it lists a patient's .meltarex appointment files, from a local
' folder or from an FTP directory on a background thread. It then loads a chosen file into the
' edit fields and two QR graphics. File names start with a 14-digit timestamp, and each list entry
' shows a readable date above the file name. Background work reaches controls only through helpers
' that re-run themselves on the UI thread with Invoke. SplittedArray and CorruptedFile are set by
' one step and read by the next, and the same file also handles tab switching and QR
' error-correction cycling.
Imports Gma.QrCodeNet.Encoding

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub ListDirectory()
        Dim request As Net.FtpWebRequest = Nothing
        Dim reply As IO.StreamReader = Nothing
        Dim line As String = Nothing
        Dim Status As Boolean = False
        Try
            request = Net.WebRequest.Create(My.Settings.FTPLink & "/" & ObfuscateString(UITextBox1.Text))
            request.Credentials = New Net.NetworkCredential(My.Settings.FTPUser, My.Settings.FTPPass)
            request.Method = Net.WebRequestMethods.Ftp.ListDirectory
            ' GetResponse sends the listing request, so login failures (530) and missing folders
            ' (550) surface here as a WebException.
            reply = New IO.StreamReader(request.GetResponse.GetResponseStream)
            line = reply.ReadLine
            Status = True
        Catch ex As Net.WebException
            ' These checks match the status code, or the English message text that .NET and Mono
            ' share. Under a localized .NET that text differs, and the error falls through to the
            ' generic branch.
            If ex.Message.Contains("(530)") Then
                ShowErrorMessage("Invalid network credentials" & vbNewLine & "Please check your network credentials then try again")
            ElseIf ex.Message.Contains("The remote name could not be resolved") Then
                ShowErrorMessage("Invalid server link" & vbNewLine & "Please check your server link then try again")
            ElseIf ex.Message.Contains("(550)") Then
                ShowErrorMessage("The FTP directory that you specified in Settings does not exist" & vbNewLine & "Please edit your FTP server link then try again")
            Else
                ShowErrorMessage("A fatal error occurred during web runtime" & vbNewLine & "Error: " & ex.Message)
            End If
        Catch ex As Exception
            ShowErrorMessage("A fatal error occurred during runtime" & vbNewLine & "Error: " & ex.Message)
        End Try
        Dim PreviousElement As String = Nothing
        If Status = True Then
            Dim ListDirectoryArrayList As New ArrayList
            ' Every entry advances line, so reading ends with the listing. Only names with
            ' ".meltarex" are kept. A read that fails part way shows the error, and the names read
            ' so far are listed.
            Try
                While Not line Is Nothing
                    SplittedStringForEditListBox1 = line
                    ' Entries may carry a path prefix; keeping the segment after the last slash
                    ' leaves the bare file name, and a name without a slash passes through
                    ' unchanged.
                    Dim splitstring As String() = Split(SplittedStringForEditListBox1, "/", -1)
                    SplittedStringForEditListBox1 = splitstring.GetValue(UBound(splitstring, 1))
                    If SplittedStringForEditListBox1 = PreviousElement Then
                        line = Nothing
                    End If
                    PreviousElement = SplittedStringForEditListBox1
                    If SplittedStringForEditListBox1.Contains(".meltarex") Then
                        ListDirectoryArrayList.Add(SplittedStringForEditListBox1)
                    End If
                    line = reply.ReadLine
                End While
                reply.Close()
            Catch ex As Exception
                ShowErrorMessage("A fatal error occurred during runtime" & vbNewLine & "Error: " & ex.Message)
            End Try
            reply = Nothing
            request = Nothing
            ' Names keep the server's order, only reversed, so the last listed entry is shown
            ' first; unlike the local branch, nothing is sorted here.
            ListDirectoryArrayList.Reverse()
            For Each element In ListDirectoryArrayList
                ' AddString moves each name to the UI thread and drops names that do not parse as
                ' a timestamp.
                AddString(element)
            Next
        End If
        EnableEditButton1()
    End Sub
    ''' <summary>
    ''' When called off the UI thread it re-enters itself through Invoke, which waits until the
    ''' button is enabled; VB delegate relaxation lets this parameterless Sub bind to
    ''' ContextCallback, so the placeholder object is ignored.
    ''' </summary>
    Private Sub EnableEditButton1()
        If EditButton1.InvokeRequired Then
            Me.Invoke(New Threading.ContextCallback(AddressOf EnableEditButton1), New Object() {New Object()})
        Else
            EditButton1.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Adds one entry to ColorListBox1 as two lines, the formatted date and then the file name.
    ''' From a background thread the text travels as the ContextCallback state, and the call repeats
    ''' on the UI thread.
    ''' </summary>
    Private Sub AddString(text As String)
        If ColorListBox1.InvokeRequired Then
            Me.Invoke(New Threading.ContextCallback(AddressOf AddString), New Object() {text})
        Else
            Dim mystring() As String
            mystring = Split(text, ".", -1)
            ' Only names whose first dot-separated part is exactly 14 characters are listed, read
            ' as yyyyMMddHHmmss. For example, "YYYYMMDDhhmmss.meltarex" splits into a year, month,
            ' day, hour, minute and second. Other names are skipped without notice.
            If mystring(0).Length = 14 Then
                Try
                    Dim year As String = mystring(0).Substring(0, 4)
                    Dim month As String = mystring(0).Substring(4, 2)
                    Dim day As String = mystring(0).Substring(6, 2)
                    Dim hour As String = mystring(0).Substring(8, 2)
                    Dim minute As String = mystring(0).Substring(10, 2)
                    Dim second As String = mystring(0).Substring(12, 2)
                    ' The string parts convert implicitly to Integer. A part that is not a number,
                    ' or an impossible value such as month 13 or hour 25, throws, and the empty
                    ' Catch drops the entry.
                    Dim d As New DateTime(year, month, day, hour, minute, second)
                    ' hh is a 12-hour clock with tt for AM or PM, so 14:05:09 shows as 02:05:09
                    ' PM; the day name and the AM/PM marker follow the current culture.
                    Dim UsedFormated As String = d.ToString("dddd, dd/MM/yyyy, hh:mm:ss tt")
                    ColorListBox1.Items.Add(UsedFormated & vbNewLine & text)
                Catch ex As Exception
                End Try
            Else
            End If
        End If
    End Sub
    ''' <summary>
    ''' Starts an edit session for the NRIC in UITextBox1. Editing fields and EditButton2/3 are
    ''' disabled first and stay so until a file is loaded again. The NRIC is tested unless
    ''' AppCheckBox2 allows other identifiers; then AppCheckBox1 chooses between a local folder
    ''' search and an FTP listing.
    ''' </summary>
    Private Sub EditButton1_Click(sender As Object, e As EventArgs) Handles EditButton1.Click
        EditingFields.Enabled = False
        EditButton2.Enabled = False
        EditButton3.Enabled = False
        ' In VB, comparing a String to Nothing with = is also True for an empty string, so a
        ' cleared box takes this branch.
        If UITextBox1.Text = Nothing Then
            MsgBox("The NRIC field is empty" & vbNewLine & "Please check again", MsgBoxStyle.Information, "Blank field")
        Else
            If AppCheckBox2.Checked = False Then
                ' TestNRIC's verdict is read from the ValidOrInvalid field straight after the
                ' call.
                TestNRIC(UITextBox1.Text)
            Else
                ' With other identifiers allowed, the test is skipped and any non-empty text
                ' counts as valid.
                ValidOrInvalid = True
            End If
            If ValidOrInvalid = True Then
                If AppCheckBox1.Checked = True Then
                    ColorListBox1.Items.Clear()
                    Dim FeedstringforArray As New ArrayList
                    If My.Computer.FileSystem.DirectoryExists(AppTextBox1.Text & "\" & ObfuscateString(UITextBox1.Text)) Then
                        For Each files As String In My.Computer.FileSystem.GetFiles(AppTextBox1.Text & "\" & ObfuscateString(UITextBox1.Text), FileIO.SearchOption.SearchTopLevelOnly, "*.meltarex")
                            FeedstringforArray.Add(files)
                        Next
                    End If
                    ' Names are yyyyMMddHHmmss: sorted, then reversed, the most recent is at the top.
                    FeedstringforArray.Sort()
                    FeedstringforArray.Reverse()
                    For Each element As String In FeedstringforArray
                        Dim mystring() As String
                        ' Only the file name is parsed, with the same 14-character rule and date
                        ' format as AddString, so local and online entries look identical.
                        mystring = Split(IO.Path.GetFileName(element), ".", -1)
                        If mystring(0).Length = 14 Then
                            Try
                                Dim year As String = mystring(0).Substring(0, 4)
                                Dim month As String = mystring(0).Substring(4, 2)
                                Dim day As String = mystring(0).Substring(6, 2)
                                Dim hour As String = mystring(0).Substring(8, 2)
                                Dim minute As String = mystring(0).Substring(10, 2)
                                Dim second As String = mystring(0).Substring(12, 2)
                                Dim d As New DateTime(year, month, day, hour, minute, second)
                                Dim UsedFormated As String = d.ToString("dddd, dd/MM/yyyy, hh:mm:ss tt")
                                ColorListBox1.Items.Add(UsedFormated & vbNewLine & IO.Path.GetFileName(element))
                            Catch ex As Exception
                            End Try
                        End If
                    Next
                    If ColorListBox1.Items.Count = 0 Then
                        MsgBox("No appointments are found for that patient", MsgBoxStyle.Information, "Notice")
                    Else
                        EditingSessionStatus = True
                        StoreEditObfuscatedNRIC = ObfuscateString(UITextBox1.Text)
                    End If
                Else
                    ' NetworkAvailability is a form field read as already set; nothing is probed
                    ' at click time.
                    If NetworkAvailability = False Then
                        MsgBox("I cannot detect any network connection" & vbNewLine & "Please make sure you are connected to the Internet and try again", MsgBoxStyle.Critical, "Error")
                    Else
                        ColorListBox1.Items.Clear()
                        ' Stays disabled until ListDirectory calls EnableEditButton1, so a second
                        ' listing cannot start while one runs.
                        EditButton1.Enabled = False
                        ' Set before the thread starts; unlike the local branch, this and
                        ' EditingSessionStatus are set even if the listing later fails or finds
                        ' nothing.
                        StoreEditObfuscatedNRIC = ObfuscateString(UITextBox1.Text)
                        ListDirectoryThread = New Threading.Thread(AddressOf ListDirectory)
                        ' A background thread does not keep the process alive after the form
                        ' closes.
                        ListDirectoryThread.IsBackground = True
                        ListDirectoryThread.Start()
                        EditingSessionStatus = True
                    End If
                End If
            Else
                MsgBox("Invalid NRIC detected" & vbNewLine & "You can chose to use your own unique identifier" & vbNewLine & "Go to Settings, then check 'Allow other unique identifier than NRIC'", MsgBoxStyle.Critical, "Error")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps a separate NRIC text per tab in the shared UITextBox1: the text is saved under the tab
    ''' recorded in WhichTab, then the chosen tab's saved text is restored and WhichTab updated.
    ''' Tabs are matched by exact caption, padding spaces included, so any caption change must be
    ''' mirrored here.
    ''' </summary>
    Private Sub MainTabbingControl_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles MainTabbingControl.Selecting
        If WhichTab = 1 Then
            StoreCreateNRIC = UITextBox1.Text
        ElseIf WhichTab = 2 Then
            StoreEditNRIC = UITextBox1.Text
        End If
        If MainTabbingControl.SelectedTab.Text = "      Create appointment      " Then
            UITextBox1.Text = StoreCreateNRIC
            UILabel3.Text = "Create appt. for:"
            UITextBox1.Visible = True
            UILabel3.Visible = True
            WhichTab = 1
        ElseIf MainTabbingControl.SelectedTab.Text = "      Edit appointment      " Then
            UITextBox1.Text = StoreEditNRIC
            UILabel3.Text = "Edit appt. for:"
            UITextBox1.Visible = True
            UILabel3.Visible = True
            WhichTab = 2
        ElseIf MainTabbingControl.SelectedTab.Text = "      Settings      " Then
            ' Settings and About hide the box without touching the saved texts, which return when
            ' a create or edit tab is chosen again.
            UITextBox1.Visible = False
            UILabel3.Visible = False
            WhichTab = 3
        ElseIf MainTabbingControl.SelectedTab.Text = "      About      " Then
            UITextBox1.Visible = False
            UILabel3.Visible = False
            WhichTab = 4
        End If
    End Sub
    ''' <summary>
    ''' Each click moves the online QR error-correction level one step through L, M, Q, H and back
    ''' to L; the percentages shown are the standard recovery capacities of those QR levels.
    ''' </summary>
    Private Sub OnlineQRGraphic_Click(sender As Object, e As EventArgs) Handles OnlineQRGraphic.Click
        If OnlineQRGraphic.ErrorCorrectLevel = ErrorCorrectionLevel.L Then
            OnlineQRGraphic.ErrorCorrectLevel = ErrorCorrectionLevel.M
            MsgBox("Online QR Quality have been changed to M" & vbNewLine & "It offers 15% of error correction", MsgBoxStyle.Information, "QR quality changed")
        ElseIf OnlineQRGraphic.ErrorCorrectLevel = ErrorCorrectionLevel.M Then
            OnlineQRGraphic.ErrorCorrectLevel = ErrorCorrectionLevel.Q
            MsgBox("Online QR Quality have been changed to Q (Default)" & vbNewLine & "It offers 25% of error correction", MsgBoxStyle.Information, "QR quality changed")
        ElseIf OnlineQRGraphic.ErrorCorrectLevel = ErrorCorrectionLevel.Q Then
            OnlineQRGraphic.ErrorCorrectLevel = ErrorCorrectionLevel.H
            MsgBox("Online QR Quality have been changed to H" & vbNewLine & "It offers 30% of error correction", MsgBoxStyle.Information, "QR quality changed")
        ElseIf OnlineQRGraphic.ErrorCorrectLevel = ErrorCorrectionLevel.H Then
            OnlineQRGraphic.ErrorCorrectLevel = ErrorCorrectionLevel.L
            MsgBox("Online QR Quality have been changed to L" & vbNewLine & "It offers 7% of error correction", MsgBoxStyle.Information, "QR quality changed")
        End If
    End Sub
    ''' <summary>
    ''' Same cycle as the online graphic, applied to the offline QR.
    ''' </summary>
    Private Sub OfflineQRGraphic_Click(sender As Object, e As EventArgs) Handles OfflineQRGraphic.Click
        If OfflineQRGraphic.ErrorCorrectLevel = ErrorCorrectionLevel.L Then
            OfflineQRGraphic.ErrorCorrectLevel = ErrorCorrectionLevel.M
            MsgBox("Offline QR Quality have been changed to M (Default)" & vbNewLine & "It offers 15% of error correction", MsgBoxStyle.Information, "QR quality changed")
        ElseIf OfflineQRGraphic.ErrorCorrectLevel = ErrorCorrectionLevel.M Then
            OfflineQRGraphic.ErrorCorrectLevel = ErrorCorrectionLevel.Q
            MsgBox("Offline QR Quality have been changed to Q" & vbNewLine & "It offers 25% of error correction", MsgBoxStyle.Information, "QR quality changed")
        ElseIf OfflineQRGraphic.ErrorCorrectLevel = ErrorCorrectionLevel.Q Then
            OfflineQRGraphic.ErrorCorrectLevel = ErrorCorrectionLevel.H
            MsgBox("Offline QR Quality have been changed to H" & vbNewLine & "It offers 30% of error correction", MsgBoxStyle.Information, "QR quality changed")
        ElseIf OfflineQRGraphic.ErrorCorrectLevel = ErrorCorrectionLevel.H Then
            OfflineQRGraphic.ErrorCorrectLevel = ErrorCorrectionLevel.L
            MsgBox("Offline QR Quality have been changed to L" & vbNewLine & "It offers 7% of error correction", MsgBoxStyle.Information, "QR quality changed")
        End If
    End Sub
    ''' <summary>
    ''' Downloads the selected appointment file from the FTP folder into the local folder under the
    ''' same name, then parses it. Parsing, filling the fields and building the QR graphics happen
    ''' only after a successful download, and EnableColorListBox1 runs at the end whatever happened.
    ''' Every control it touches goes through an Invoke helper, so it can run off the UI thread.
    ''' </summary>
    Private Sub DownloadFileAndSplit()
        ' Reset for each file so a failure from an earlier file does not block this one.
        CorruptedFile = False
        Dim loaded As Boolean = False
        Try
            ' Arguments: no progress UI, a 1000 ms connection timeout, and overwrite True so an
            ' earlier local copy is replaced.
            My.Computer.Network.DownloadFile(FTPTextBox1.Text & "/" & StoreEditObfuscatedNRICandItem, AppTextBox1.Text & "\" & StoreEditObfuscatedNRICandItem, My.Settings.FTPUser, My.Settings.FTPPass, False, 1000, True, FileIO.UICancelOption.DoNothing)
            loaded = True
        Catch ex As Net.WebException
            DisableEditingFieldsAndButton()
            If ex.Message.Contains("(530)") Then
                ShowErrorMessage("Invalid network credentials" & vbNewLine & "Please check your network credentials then try again")
            ElseIf ex.Message.Contains("The remote name could not be resolved") Then
                ShowErrorMessage("Invalid server link" & vbNewLine & "Please check your server link then try again")
            ElseIf ex.Message.Contains("(550)") Then
                ShowErrorMessage("File not found on the FTP server under the specified directory" & vbNewLine & "Please refresh your file list then try again")
            Else
                ShowErrorMessage("A fatal error occurred during web runtime" & vbNewLine & "Error: " & ex.Message)
            End If
        Catch ex As Exception
            ShowErrorMessage("A fatal error occurred during runtime" & vbNewLine & "Error: " & ex.Message)
        End Try
        If loaded = True Then
            ' A valid file holds 12 fields split by the separator "#&%", that is 11 separators;
            ' indexes 1 to 10 feed the edit fields.
            SplittedArray = Split(My.Computer.FileSystem.ReadAllText(AppTextBox1.Text & "\" & StoreEditObfuscatedNRICandItem), "#&%", -1)
            If SplittedArray.Count() = 12 Then
                ' Invoke waits for the UI thread, so CorruptedFile already holds SetEditTextboxes'
                ' result when it is tested next.
                SetEditTextboxes()
                If CorruptedFile = False Then
                    ' QR graphics and editing controls are set up only for a file whose fields all
                    ' parsed.
                    SetEditQRGraphic()
                    EnableEditingFieldsAndButton()
                End If
            Else
                CorruptedFile = True
                ' A wrong field count leaves EditButton3 usable while the fields and EditButton2
                ' are disabled.
                DisableOnCorruptOnline()
                ShowErrorMessage("Corrupted .meltarex file detected")
            End If
        Else
        End If
        EnableColorListBox1()
    End Sub
    Private Sub DisableOnCorruptOnline()
        If Me.InvokeRequired Then
            Me.Invoke(New Threading.ContextCallback(AddressOf DisableOnCorruptOnline), New Object() {New Object()})
        Else
            EditButton2.Enabled = False
            EditButton3.Enabled = True
            EditingFields.Enabled = False
        End If
    End Sub
    Private Sub SetEditQRGraphic()
        If OnlineQRGraphic.InvokeRequired Then
            Me.Invoke(New Threading.ContextCallback(AddressOf SetEditQRGraphic), New Object() {New Object()})
        Else
            OnlineQRGraphic.Text = BuildAES256(FTPTextBox1.Text & "/" & StoreEditObfuscatedNRICandItemSlash)
            OfflineQRGraphic.Text = BuildAES256(My.Computer.FileSystem.ReadAllText(AppTextBox1.Text & "\" & StoreEditObfuscatedNRICandItem))
        End If
    End Sub
    ''' <summary>
    ''' Runs after every download attempt, re-enabling and focusing the list so another file can be
    ''' picked.
    ''' </summary>
    Private Sub EnableColorListBox1()
        If ColorListBox1.InvokeRequired Then
            Me.Invoke(New Threading.ContextCallback(AddressOf EnableColorListBox1), New Object() {New Object()})
        Else
            ColorListBox1.Enabled = True
            ColorListBox1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Toggles the same three controls as DisableEditingFieldsAndButton: this one runs after a good
    ''' load, the other after a download error.
    ''' </summary>
    Private Sub EnableEditingFieldsAndButton()
        If EditingFields.InvokeRequired Then
            Me.Invoke(New Threading.ContextCallback(AddressOf EnableEditingFieldsAndButton), New Object() {New Object()})
        Else
            EditingFields.Enabled = True
            EditButton2.Enabled = True
            EditButton3.Enabled = True
        End If
    End Sub
    Private Sub DisableEditingFieldsAndButton()
        If EditingFields.InvokeRequired Then
            Me.Invoke(New Threading.ContextCallback(AddressOf DisableEditingFieldsAndButton), New Object() {New Object()})
        Else
            EditingFields.Enabled = False
            EditButton2.Enabled = False
            EditButton3.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Copies fields 1 to 10 of SplittedArray into the edit controls. CorruptedFile is cleared on
    ''' the calling thread before any Invoke, and only the UI-thread pass can set it again.
    ''' </summary>
    Private Sub SetEditTextboxes()
        CorruptedFile = False
        If EditTextBox1.InvokeRequired Then
            Me.Invoke(New Threading.ContextCallback(AddressOf SetEditTextboxes), New Object() {New Object()})
        Else
            Try
                ' Field 6 is a date written day-month-year with hyphens, so result(0) is the day
                ' and result(2) the year. A non-numeric part, a missing part, or an impossible day
                ' such as 31 in month 02 throws, and the Catch marks the file corrupted.
                Dim result As String() = SplittedArray(6).Split("-"c)
                Dim myDate As Date = New Date(result(2), result(1), result(0))
                ' The date is parsed before any assignment, so a bad date leaves every text box
                ' unchanged.
                EditTextBox1.Text = SplittedArray(1)
                EditTextBox2.Text = SplittedArray(2)
                EditTextBox3.Text = SplittedArray(3)
                EditTextBox4.Text = SplittedArray(4)
                EditTextBox5.Text = SplittedArray(5)
                EditTextBox6.Value = myDate
                EditTextBox7.Text = SplittedArray(7)
                EditTextBox8.Text = SplittedArray(8)
                EditTextBox9.Text = SplittedArray(9)
                EditTextBox10.Text = SplittedArray(10)
            Catch
                CorruptedFile = True
            End Try
        End If
    End Sub
End Class
