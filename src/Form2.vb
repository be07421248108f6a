' Lets the user retry FTP uploads that failed before, working from three parallel lists held on
' Form1: source paths, destination paths and a per-file name used as a remote folder. The retry
' button copies those lists and starts OnlineReUpload on a background thread. For each index, that
' method creates the remote folder, uploads the file and records any failure in parallel failed
' lists. The worker reaches the UI only through helpers that re-invoke themselves on the UI
' thread. After a run, Form1's lists are either cleared with the window closed, or replaced by the
' failures and shown again.
Imports System.Threading
Imports System.Net
Imports System.IO

Public Class Form2


    ''' <summary>
    ''' Kept as a field so FormClosing can check whether a run is still alive.
    ''' </summary>
    Private OnlineReUploadThread As Thread
    ''' <summary>
    ''' Snapshots of Form1's lists taken per run, so the worker reads stable copies while
    ''' UpdateArray may replace Form1's lists; one index describes one file across all three.
    ''' </summary>
    Dim CopiedArrayListSource As New ArrayList
    Dim CopiedArrayListDestination As New ArrayList
    Dim CopiedArrayListNRIC As New ArrayList
    ''' <summary>
    ''' Filled by the worker in the same index order as the snapshots, cleared at the start of each
    ''' run, then copied into Form1's lists by UpdateArray.
    ''' </summary>
    Dim FailedArrayListSource As New ArrayList
    Dim FailedArrayListDestination As New ArrayList
    Dim FailedArrayListNRIC As New ArrayList

    'http://www.codeproject.com/Tips/688294/Making-Progress-Bar-enhanced-Flat-Green-Red-Yell add progress bar states
    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="SendMessage", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, _
                               ByVal msg As Integer, _
                               ByVal wParam As Integer, _
                               ByVal lParam As Integer) As Integer
    End Function
    Enum ProgressBarColor
        Green = &H1
        Red = &H2
        Yellow = &H3
    End Enum

    ''' <summary>
    ''' Off the UI thread this re-invokes itself through the synchronous Invoke, so the worker stays
    ''' blocked until the user dismisses the box.
    ''' </summary>
    Private Sub ShowErrorMessage(ByVal Message As String)
        If Me.InvokeRequired Then
            Me.Invoke(New ContextCallback(AddressOf ShowErrorMessage), New Object() {Message})
        Else
            MsgBox(Message, MsgBoxStyle.Critical, "Error")
        End If
    End Sub

    Private Sub ShowSuccessMessage(ByVal Message As String)
        If Me.InvokeRequired Then
            Me.Invoke(New ContextCallback(AddressOf ShowSuccessMessage), New Object() {Message})
        Else
            MsgBox(Message, MsgBoxStyle.Information, "Success")
        End If

    End Sub
    ''' <summary>
    ''' Shows the pending source paths; a Nothing list simply leaves the box empty.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ListBox1.Items.Clear()
        If Form1.FilesNotUploadedSource Is Nothing Then

        Else
            For Each filename As Object In Form1.FilesNotUploadedSource
                ListBox1.Items.Add(filename)
            Next
        End If
       
    End Sub

    ''' <summary>
    ''' Discards the pending failures by clearing Form1's three lists and the list box, then closes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Form1.FilesNotUploadedDestination.Clear()
        Form1.FilesNotUploadedSource.Clear()
        Form1.FilesNotUploadedNRIC.Clear()
        ListBox1.Items.Clear()
        Me.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Both buttons stay disabled for the whole run, which prevents a second worker and lets
        ' FormClosing recognise that a run is in progress.
        Button1.Enabled = False
        Button2.Enabled = False

        If My.Computer.Network.IsAvailable = False Then
            MsgBox("I cannot detect any network connection" & vbNewLine & "Please make sure you are connected to the Internet and try again", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Failed")
            Button1.Enabled = True
            Button2.Enabled = True
            Exit Sub
        End If

        ' Here the thread field is still Nothing or finished, so FormClosing lets this Close
        ' proceed.
        If Form1.FilesNotUploadedNRIC Is Nothing Then
            MsgBox("Why are you even here in the first place?" & vbNewLine & "You have nothing to re-upload and this window will now close", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Me.Close()
        Else


            ProgressBar1.Minimum = 0
            ' Every file, uploaded or failed, calls PerformStep once, so the bar fills exactly at
            ' the end; e.g. 4 files with Step 10 give Maximum 40, reached after four steps.
            ProgressBar1.Maximum = Form1.FilesNotUploadedNRIC.Count * ProgressBar1.Step
            ProgressBar1.Value = 0
            ProgressBar1.Style = ProgressBarStyle.Continuous
            ' New list objects, so UpdateArray replacing Form1's lists cannot shift items under
            ' the running loop.
            CopiedArrayListSource = New ArrayList(Form1.FilesNotUploadedSource)
            CopiedArrayListDestination = New ArrayList(Form1.FilesNotUploadedDestination)
            CopiedArrayListNRIC = New ArrayList(Form1.FilesNotUploadedNRIC)
            FailedArrayListSource.Clear()
            FailedArrayListDestination.Clear()
            FailedArrayListNRIC.Clear()
            ' Background, so the thread will not keep the process alive after the forms close.
            OnlineReUploadThread = New Thread(AddressOf OnlineReUpload)
            OnlineReUploadThread.IsBackground = True
            OnlineReUploadThread.Start()
        End If

    End Sub

    Private Sub OnlineReUpload()

        Dim success As Boolean = False
        Dim Count As Int32 = 0

        For index As Integer = 0 To CopiedArrayListNRIC.Count - 1 Step 1

            ' Despite its name, this becomes True when the folder is ready: either MakeDirectory
            ' succeeded or the server replied 550. Only then is the upload attempted.
            Dim alreadyexist As Boolean = False
            success = False

            Try
                ' The folder URL is FTPLink, a slash and this file's entry from the third list.
                Dim request2 As FtpWebRequest = DirectCast(WebRequest.Create(My.Settings.FTPLink + "/" & CopiedArrayListNRIC(index)), FtpWebRequest)
                request2.Credentials = New Net.NetworkCredential(My.Settings.FTPUser, My.Settings.FTPPass)
                request2.Method = WebRequestMethods.Ftp.MakeDirectory
                Dim resp2 As System.Net.FtpWebResponse = DirectCast(request2.GetResponse, System.Net.FtpWebResponse)
                resp2.Close()
                alreadyexist = True
            Catch ex As System.Net.WebException
                ' A 530 reply, an unresolved host or any other exception leaves the flag False, so
                ' the upload is skipped and the file counted as failed.
                If ex.Message.Contains("(530)") Then
                ElseIf ex.Message.Contains("The remote name could not be resolved") Then
                ElseIf ex.Message.Contains("(550)") Then
                    alreadyexist = True
                Else
                End If
            Catch ex As Exception
            End Try


            If alreadyexist = True Then
                Try
                    ' Upload with no UI and a 1000 ms timeout to FTPLink plus the destination
                    ' entry; any exception leaves success False.
                    My.Computer.Network.UploadFile(CopiedArrayListSource(index), My.Settings.FTPLink + "/" & CopiedArrayListDestination(index), My.Settings.FTPUser, My.Settings.FTPPass, False, 1000, FileIO.UICancelOption.DoNothing)
                    success = True
                Catch ex As System.Net.WebException
                    If ex.Message.Contains("(530)") Then
                    ElseIf ex.Message.Contains("The remote name could not be resolved") Then
                    ElseIf ex.Message.Contains("(550)") Then
                        alreadyexist = True
                    Else
                    End If
                Catch ex As Exception
                End Try
            End If

            ' Count tracks successes only; failures are copied, all three entries together, to
            ' keep the failed lists aligned.
            If success = True Then
                Count += 1
                UpdateProgressBar()
            Else
                FailedArrayListSource.Add(CopiedArrayListSource(index))
                FailedArrayListDestination.Add(CopiedArrayListDestination(index))
                FailedArrayListNRIC.Add(CopiedArrayListNRIC(index))
                UpdateProgressBar()
            End If


        Next

        ' E.g. 5 files with 3 uploaded: Count 3 ≠ 5, so the error reports 2, the size of the
        ' failed lists.
        If Count = CopiedArrayListNRIC.Count Then
            ShowSuccessMessage("All files uploaded successfully")
            ClearAndCloseForm()
        Else
            ' Because this call blocks on Invoke, UpdateArray runs only after the message is
            ' dismissed.
            ShowErrorMessage("Number of files not uploaded successfully: " & FailedArrayListNRIC.Count & vbNewLine + "Please use the 'Test Connection' feature to ensure your connection is working and check whether the file exist in the stated directory")
            UpdateArray()

        End If
    End Sub

    Private Sub Form2_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' The upload worker invokes this window until it ends, so the window stays open while it
        ' runs with both buttons disabled. ClearAndCloseForm enables them before it closes.
        If Button2.Enabled = False AndAlso OnlineReUploadThread IsNot Nothing AndAlso OnlineReUploadThread.IsAlive Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Advances the bar by one Step on the UI thread; the worker calls it once per file.
    ''' </summary>
    Private Sub UpdateProgressBar()
        If Me.InvokeRequired Then
            Me.Invoke(New ContextCallback(AddressOf UpdateProgressBar), New Object() {New Object})
        Else
            ProgressBar1.PerformStep()

        End If
    End Sub

    ''' <summary>
    ''' Reached only when every file uploaded; Form1's lists are cleared in place rather than
    ''' replaced.
    ''' </summary>
    Private Sub ClearAndCloseForm()
        If Me.InvokeRequired Then
            Me.Invoke(New ContextCallback(AddressOf ClearAndCloseForm), New Object() {New Object})
        Else
            Form1.FilesNotUploadedDestination.Clear()
            Form1.FilesNotUploadedSource.Clear()
            Form1.FilesNotUploadedNRIC.Clear()
            ListBox1.Items.Clear()
            Button1.Enabled = True
            Button2.Enabled = True
            Me.Close()

        End If
    End Sub
    ''' <summary>
    ''' After a partial run, the next retry covers only the failures: Form1's lists are rebuilt from
    ''' the failed lists and the list box is refilled with their source paths.
    ''' </summary>
    Private Sub UpdateArray()
        If Me.InvokeRequired Then
            Me.Invoke(New ContextCallback(AddressOf UpdateArray), New Object() {New Object})
        Else
            ' Fresh copies are needed because the next run clears the failed lists, which would
            ' otherwise also empty Form1's lists.
            Form1.FilesNotUploadedSource = New ArrayList(FailedArrayListSource)
            Form1.FilesNotUploadedDestination = New ArrayList(FailedArrayListDestination)
            Form1.FilesNotUploadedNRIC = New ArrayList(FailedArrayListNRIC)
            ListBox1.Items.Clear()
            If FailedArrayListNRIC.Count = 1 Then

            ElseIf FailedArrayListNRIC.Count >= 1 Then

            End If

            If Form1.FilesNotUploadedSource Is Nothing Then

            Else
                For Each filename As Object In Form1.FilesNotUploadedSource
                    ListBox1.Items.Add(filename)
                Next
            End If
            ' Re-enabling Button2 also lets FormClosing allow closing again.
            Button1.Enabled = True
            Button2.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Sends the colour value as wParam to the progress bar's native window handle through the
    ''' imported SendMessage.
    ''' </summary>
    Private Shared Sub ChangeProgBarColor(ByVal ProgressBar_Name As ProgressBar, ByVal ProgressBar_Color As ProgressBarColor)
        SendMessage(ProgressBar_Name.Handle, &H410, ProgressBar_Color, 0)
    End Sub
End Class
