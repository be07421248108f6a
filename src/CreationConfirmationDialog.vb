''' <summary>
''' Shows a summary of the values typed into Form1's create text boxes and records whether the user
''' confirms them. YesOrNo holds the answer once the dialog closes.
''' </summary>
Public Class CreationConfirmationDialog
    Public YesOrNo As Boolean = False
    Private Sub CreationConfirmationDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Reset on each load so that closing with the title-bar button, rather than either button,
        ' leaves the answer False.
        YesOrNo = False

        Label1.Text = "Name: " & Form1.CreateTextBox1.Text & " " & Form1.CreateTextBox2.Text & vbCrLf _
            & "Department: " & Form1.CreateTextBox3.Text & vbCrLf _
            & "Location: " & Form1.CreateTextBox4.Text & vbCrLf _
            & "Remarks: " & Form1.CreateTextBox5.Text & vbCrLf _
            & "Appt. Date: " & Form1.CreateTextBox6.Text & vbCrLf _
            & "Appt. Time: " & Form1.CreateTextBox7.Text & vbCrLf _
            & "Medical Issue: " & Form1.CreateTextBox9.Text & vbCrLf _
            & "Doctor's Name: " & Form1.CreateTextBox10.Text
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Set before closing so the value is in place when the dialog is gone.
        YesOrNo = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        YesOrNo = False
        Me.Close()
    End Sub
End Class
