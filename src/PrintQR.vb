Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Gma.QrCodeNet.Encoding.Windows.Forms

''' <summary>
''' Prints one QR code on the default printer: in online mode only the Online QR, in offline mode
''' only the Offline QR, as it is on screen.
''' </summary>
Public Class PrintQR
    Private Function QRToPrint() As QrCodeGraphicControl
        If Form1.AppCheckBox1.Checked = False Then
            Return Form1.OnlineQRGraphic
        Else
            Return Form1.OfflineQRGraphic
        End If
    End Function

    Private Sub PrintQR_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        QRGraphic1.ErrorCorrectLevel = QRToPrint.ErrorCorrectLevel
        QRGraphic1.Text = QRToPrint.Text
        If Form1.AppCheckBox1.Checked = False Then
            Label1.Text = "Online QR"
        Else
            Label1.Text = "Offline QR"
        End If
        Button1.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            PrintDocument1.Print()
        Catch ex As Exception
            MsgBox("Printing failed" & vbNewLine & "Please check your default printer then try again" & vbNewLine & "Error: " & ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The QR code is drawn 3 times its size on screen at the top left of the margins, in
        ' whole pixels, so its modules stay sharp.
        Using QRImage As New Bitmap(QRGraphic1.Width, QRGraphic1.Height)
            QRGraphic1.DrawToBitmap(QRImage, New Rectangle(0, 0, QRImage.Width, QRImage.Height))
            e.Graphics.InterpolationMode = InterpolationMode.NearestNeighbor
            e.Graphics.PixelOffsetMode = PixelOffsetMode.Half
            e.Graphics.DrawImage(QRImage, e.MarginBounds.Left, e.MarginBounds.Top, QRImage.Width * 3, QRImage.Height * 3)
        End Using
        e.HasMorePages = False
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
