''' <summary>
''' Shows a record file, whose path Form1 supplies, as a labelled summary in a topmost window. On
''' load it strips quotes from the shared path, reads the file, splits it on "#&amp;%" and maps
''' fields 1 to 10 onto labels. Any read or index failure shows a corruption message with the path
''' instead.
''' </summary>
Public Class OpenWithDialog
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub OpenWithDialog_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Form1.OpenWithFileDirectory <> "" Then
            ' The quotes are removed in place, so Form1.OpenWithFileDirectory itself changes:
            ' "C:\a.txt" with its surrounding quotes becomes C:\a.txt.
            Form1.OpenWithFileDirectory = Replace(Form1.OpenWithFileDirectory, """", "")
        End If

        Try
            Me.Text = System.IO.Path.GetFileName(Form1.OpenWithFileDirectory)
            Dim Data As Array = Split(My.Computer.FileSystem.ReadAllText(Form1.OpenWithFileDirectory), "#&%")
            ' Field 0, the text before the first "#&%", is never shown. A file with fewer than ten
            ' separators has no Data(10), so the lookup throws and the catch runs.
            Label1.Text = "First name: " & Data(1) & vbNewLine &
                "Last name: " & Data(2) & vbNewLine &
                "Department: " & Data(3) & vbNewLine &
                "Location: " & Data(4) & vbNewLine &
                "Remarks: " & Data(5) & vbNewLine &
                "Appt. Date: " & Data(6) & vbNewLine &
                "Appt. Time: " & Data(7) & vbNewLine &
                "Timestamp: " & Data(8) & vbNewLine &
                "Medical Issue: " & Data(9) & vbNewLine &
                "Doctor's Name: " & Data(10)
        Catch ex As Exception
            Label1.Text = vbNewLine &
                vbNewLine &
                "File corrupted" & vbNewLine &
                "I'm unable to load the file due to possible file corruption" & vbNewLine &
                vbNewLine &
                "Directory of the corrupted file:" & vbNewLine &
                Form1.OpenWithFileDirectory
        End Try
        Me.TopMost = True
        Button1.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        MsgBox("This feature is unavailable right now" & vbNewLine & "Please check back later", vbInformation, "Feature unavailable")
    End Sub
End Class
