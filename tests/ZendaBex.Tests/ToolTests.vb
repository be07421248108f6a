Imports System.Drawing.Printing
Imports Gma.QrCodeNet.Encoding

''' <summary>The QR codes, the status-strip menu, the hints and the CustomListBox control.</summary>
Public Class ToolTests
    <Fact>
    Public Sub ClickingAQRCodeCyclesItsQualityAndHoverNamesIt()
        OnUi(Sub()
                 Dim form = StartForm1(offline:=False)
                 Dim levels As New List(Of ErrorCorrectionLevel)
                 For Each qr In {form.OnlineQRGraphic, form.OfflineQRGraphic}
                     ' Each click moves to the next level in the order L, M, Q, H and back to L.
                     ' The online code starts at Q and the offline one at M, so four clicks bring
                     ' each back to its start.
                     For i = 1 To 4
                         Answer("OK")
                         Click(qr)
                         levels.Add(qr.ErrorCorrectLevel)
                     Next
                 Next
                 Assert.Equal({ErrorCorrectionLevel.H, ErrorCorrectionLevel.L, ErrorCorrectionLevel.M, ErrorCorrectionLevel.Q,
                               ErrorCorrectionLevel.Q, ErrorCorrectionLevel.H, ErrorCorrectionLevel.L, ErrorCorrectionLevel.M}, levels.ToArray())
                 Assert.StartsWith("QR quality changed: Online QR Quality have been changed to H", Shown(0))
                 Assert.StartsWith("QR quality changed: Offline QR Quality have been changed to M (Default)", Shown(7))
                 ' No reply is queued for this click.
                 Click(form.OnlineQRGraphic) ' Q to H, answered by the watcher
                 CallPrivate(form.OnlineQRGraphic, "OnMouseHover", EventArgs.Empty)
                 ' The hover hint reports the level after that click.
                 Assert.Equal("Click to change Online QR quality (Currently: H)", form.ToolStripStatusLabel1.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub ShowLastModifiedOpensTheNewestRecord()
        OnUi(Sub()
                 Dim form = StartForm1()
                 Answer("OK")
                 form.ShowLastModifiedToolStripMenuItem.PerformClick()
                 Assert.Equal("No appointment: There's no appointment to display", Shown(0))
                 ' This record has the later timestamp name but is set a day older on disk, so the
                 ' newest-modified one chosen is the other patient's record.
                 Dim older = WriteRecord(PatientFolder(form, "T1234567J"), "20270101090000.meltarex", Fields("Ana"))
                 WriteRecord(PatientFolder(form, Nric), "20260101090000.meltarex", Fields("Ben"))
                 IO.File.SetLastWriteTime(older, DateTime.Now.AddDays(-1))
                 Answer("Close")
                 form.ShowLastModifiedToolStripMenuItem.PerformClick()
                 Assert.StartsWith("20260101090000.meltarex: First name: Ben", Shown(1))
             End Sub)
    End Sub

    ''' <summary>The page, printed to a preview, holds the QR code of the mode: each module of the
    ''' matching control, drawn 3 times its size from the top left of the margins.</summary>
    Private Shared Function PrintedModules(form As Global.ZendaBex.Form1) As String
        ' The printed page is sampled the same way as the screen control, so the two strings can
        ' be compared.
        Dim dialog = Global.ZendaBex.My.Forms.PrintQR
        ' The preview controller keeps each page as an image instead of sending it to a printer.
        Dim preview As New PreviewPrintController()
        dialog.PrintDocument1.PrintController = preview
        ' The dialog is answered first with Print and then with Close.
        Answer("Print", "Close")
        form.PrintQRToolStripMenuItem.PerformClick()
        Dim pages = preview.GetPreviewPageInfo()
        Assert.Single(pages)
        Dim page As New Bitmap(pages(0).Image)
        Dim scale = page.Width / pages(0).PhysicalSize.Width ' pixels per 1/100 inch
        Dim margins = dialog.PrintDocument1.DefaultPageSettings.Margins
        Dim dark As New Text.StringBuilder()
        ' Steps of 7 from 4 to 144 give 21 samples a row, 441 in all: one point near the middle of
        ' each 7-pixel module of a 21-module code.
        For y = 4 To 146 Step 7
            For x = 4 To 146 Step 7
                ' A screen pixel x lies 3x hundredths of an inch from the margin. For example, x =
                ' 4 lands 12 hundredths in, and scale turns that into preview pixels.
                Dim pixel = page.GetPixel(CInt((margins.Left + x * 3) * scale), CInt((margins.Top + y * 3) * scale))
                dark.Append(If(pixel.GetBrightness() < 0.5, "1", "0"))
            Next
        Next
        Return dark.ToString()
    End Function

    Private Shared Function ScreenModules(qr As Control) As String
        Dim image As New Bitmap(qr.Width, qr.Height)
        ' DrawToBitmap renders the control without it being on screen, using the same grid as the
        ' printed page.
        qr.DrawToBitmap(image, New Rectangle(0, 0, qr.Width, qr.Height))
        Dim dark As New Text.StringBuilder()
        For y = 4 To 146 Step 7
            For x = 4 To 146 Step 7
                dark.Append(If(image.GetPixel(x, y).GetBrightness() < 0.5, "1", "0"))
            Next
        Next
        Return dark.ToString()
    End Function

    <Fact>
    Public Sub PrintQRPrintsTheQRCodeOfTheMode()
        OnUi(Sub()
                 Dim form = StartForm1(offline:=False)
                 Dim online = PrintedModules(form)
                 Assert.Equal(ScreenModules(form.OnlineQRGraphic), online)
                 ' The two codes must differ, otherwise matching the online one would prove
                 ' nothing.
                 Assert.NotEqual(ScreenModules(form.OfflineQRGraphic), online)
                 ' Switching the mode by setting Checked raises no prompt, so no reply is queued.
                 form.AppCheckBox1.Checked = True
                 Assert.Equal(ScreenModules(form.OfflineQRGraphic), PrintedModules(form))
             End Sub)
    End Sub

    <Fact>
    Public Sub UtilitiesRefusesAComputerThatIsNotListed()
        OnUi(Sub()
                 Dim form = StartForm1()
                 Answer("OK")
                 form.UtilitiesToolStripMenuItem.PerformClick()
                 Assert.Equal("Verification failed: Your computer is not authorized to access this menu", Shown.Single())
             End Sub)
    End Sub

    <Fact>
    Public Sub HintsNetworkDotAndEachTabKeepingItsNric()
        OnUi(Sub()
                 Dim form = StartForm1()
                 CallPrivate(form.CreateButton1, "OnMouseHover", EventArgs.Empty)
                 Assert.Equal("Create appointment based on the information entered above", form.ToolStripStatusLabel1.Text)
                 CallPrivate(form.UITextBox1, "OnMouseHover", EventArgs.Empty)
                 Assert.Equal("Input a valid patient's NRIC with either S, F, T or G prefix", form.ToolStripStatusLabel1.Text)

                 ' The event reports the network as down, yet the form's flag must equal the
                 ' machine's actual state.
                 CallPrivate(Global.ZendaBex.My.Application, "MyApplication_NetworkAvailabilityChanged", Nothing, New Devices.NetworkAvailableEventArgs(False))
                 Assert.Equal(My.Computer.Network.IsAvailable, form.NetworkAvailability)
                 ' Only the third click shows a message.
                 For i = 1 To 3
                     Answer("OK")
                     form.ToolStripStatusLabel4.PerformClick()
                 Next
                 Assert.StartsWith("Easter egg found: You found the easter egg", Shown.Single())

                 form.UITextBox1.Text = Nric
                 ' Each tab keeps its own NRIC: Edit starts empty, Create gets its value back, and
                 ' Settings hides the box.
                 form.MainTabbingControl.SelectedTab = form.EditTab
                 Assert.Equal("", form.UITextBox1.Text)
                 form.UITextBox1.Text = "T1234567J"
                 form.MainTabbingControl.SelectedTab = form.CreateTab
                 Assert.Equal(Nric, form.UITextBox1.Text)
                 form.MainTabbingControl.SelectedTab = form.SettingsTab
                 Assert.False(form.UITextBox1.Visible)
                 form.MainTabbingControl.SelectedTab = form.EditTab
                 Assert.Equal("T1234567J", form.UITextBox1.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub AboutLinksOpenThroughTheDesktopHandler()
        OnUi(Sub()
                 Dim form = StartForm1()
                 Dim folder = NewFolder()
                 Dim opened = IO.Path.Combine(folder, "opened.txt")
                 Dim browser = IO.Path.Combine(folder, "browser")
                 ' The script stands in for the browser and appends each argument it gets to the
                 ' log file.
                 IO.File.WriteAllText(browser, "#!/bin/sh" & vbLf & "echo ""$@"" >> " & opened & vbLf)
                 ' The script must be executable before xdg-open can run it.
                 Process.Start("chmod", "+x " & browser).WaitForExit()
                 Environment.SetEnvironmentVariable("BROWSER", browser) ' xdg-open hands links to $BROWSER
                 For Each link In {form.AboutLinkLabel1, form.AboutLinkLabel2}
                     CallPrivate(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
                     Assert.True(link.LinkVisited)
                 Next
                 ' Both launches run outside the test, so it waits until two lines are logged.
                 WaitUntil(Function() IO.File.Exists(opened) AndAlso IO.File.ReadAllLines(opened).Length = 2)
                 ' The lines are sorted by their first character, which puts the web link before
                 ' the mail link whatever order they arrived in.
                 Assert.Equal({"http://www.appointments.example/", "mailto:support@appointments.example?subject=Meltarex QR Data Generator v2 Bug Report (1.0.0.0)"},
                              IO.File.ReadAllLines(opened).OrderBy(Function(l) l(0)).ToArray())
             End Sub)
    End Sub

    <Fact>
    Public Sub CustomListBoxStacksRowsAndReportsTheClickedFile()
        OnUi(Sub()
                 Dim list As New Global.ZendaBex.CustomListBox()
                 Dim clicked As New List(Of String)
                 ' The handler reads itemID, so each click records the file of the row that raised
                 ' it.
                 AddHandler list.Item_Clicked, Sub() clicked.Add(list.itemID)
                 list.UpdateItems("20260101090000.meltarex", "Thursday")
                 list.UpdateItems("20260102090000.meltarex", "Friday")
                 Dim rows = list.Controls.Cast(Of Panel).ToArray()
                 ' Rows are stacked 40 pixels apart.
                 Assert.Equal({0, 40}, rows.Select(Function(r) r.Top).ToArray())
                 Dim label = rows(1).Controls.OfType(Of Label).Single()
                 Assert.Equal("Friday" & vbCrLf & "20260102090000.meltarex", label.Text)
                 CallPrivate(label, "OnMouseEnter", EventArgs.Empty)
                 ' A right-button release is ignored and only the left one raises Item_Clicked.
                 CallPrivate(label, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                 CallPrivate(label, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                 Assert.Equal({"20260102090000.meltarex"}, clicked.ToArray())

                 ' A row added while the list is scrolled down still goes under the last one.
                 Using host As New Form()
                     ' The list is shown in a form so that scrolling takes effect.
                     host.Controls.Add(list)
                     host.Show()
                     For Each day In {3, 4, 5, 6}
                         list.UpdateItems("2026010" & day & "090000.meltarex", "Day " & day)
                     Next
                     list.AutoScrollPosition = New Point(0, 100)
                     list.UpdateItems("20260107090000.meltarex", "Wednesday")
                     ' While the list is scrolled, Top is measured from the visible area and
                     ' AutoScrollPosition.Y is negative, so subtracting it gives the row's place
                     ' in the content. Scrolled by 100, the first row's Top reads -100 and maps to
                     ' 0.
                     Dim tops = list.Controls.Cast(Of Panel).Select(Function(r) r.Top - list.AutoScrollPosition.Y).ToArray()
                     ' The seventh row lands at 240, six rows of 40 below the first, regardless of
                     ' the scroll.
                     Assert.Equal({0, 40, 80, 120, 160, 200, 240}, tops)
                 End Using
             End Sub)
    End Sub
End Class
