''' <summary>Offline mode, from the Create and Edit tabs.</summary>
Public Class OfflineTests
    ''' <summary>
    ''' Offline create path: the Create tab is filled and confirmed, then the test checks that
    ''' exactly one record file is written, how it is named and laid out, and that the form is
    ''' cleared afterwards.
    ''' </summary>
    <Fact>
    Public Sub CreateAppointmentWritesTheRecordAndClearsTheFields()
        OnUi(Sub()
                 Dim form = StartForm1()
                 FillCreateTab(form, Nric, "Ana")
                 ' The record starts with the delimiter, so splitting it gives an empty element at
                 ' index 0. Fields 6 and 7 are read back from the form rather than fixed, so the
                 ' prefix check holds whatever those two boxes hold after FillCreateTab.
                 Dim expected = "#&%Ana#&%Tan#&%Dentistry#&%Level 2#&%None#&%" & form.CreateTextBox6.Text & "#&%" & form.CreateTextBox7.Text & "#&%"
                 ' The reply is queued before the click that raises the confirmation prompt, so
                 ' the prompt can be answered while PerformClick runs.
                 Answer("Yes")
                 form.CreateButton1.PerformClick()
                 ' The file name is the creation time to the second as fourteen digits, which is
                 ' why the next assertion allows digits only before the extension.
                 Dim files = IO.Directory.GetFiles(PatientFolder(form, Nric), "*.meltarex")
                 Assert.Single(files)
                 Assert.Matches("^\d{14}\.meltarex$", IO.Path.GetFileName(files(0)))
                 Dim parts = Split(IO.File.ReadAllText(files(0)), "#&%")
                 ' Twelve parts are expected: index 0 is the empty lead, 1 to 8 are the fields up
                 ' to the one after field 7, 9 and 10 are the two free-text fields, and 11 is the
                 ' empty tail left by the closing delimiter.
                 Assert.Equal(12, parts.Length)
                 Assert.StartsWith(expected, IO.File.ReadAllText(files(0)))
                 ' Skip(9) keeps the last three parts. The trailing empty string shows that the
                 ' file ends with a delimiter rather than with the last field.
                 Assert.Equal({"Toothache", "Dr Lim", ""}, parts.Skip(9).ToArray())
                 ' A successful create empties both the name box and the NRIC box, and the
                 ' confirmation shown contains the full name.
                 Assert.Equal("", form.CreateTextBox1.Text)
                 Assert.Equal("", form.UITextBox1.Text)
                 Assert.Contains("Name: Ana Tan", Shown.Single())
             End Sub)
    End Sub

    ''' <summary>
    ''' Three refused attempts are made in a row, each answered with OK, so Shown(0..2) follow the
    ''' order of the attempts and none of them may create the patient folder.
    ''' </summary>
    <Fact>
    Public Sub CreateIsStoppedByABlankFieldAnInvalidNricOrTheDelimiter()
        OnUi(Sub()
                 Dim form = StartForm1()
                 ' An empty first name leaves exactly one required field blank, and the message
                 ' counts the blank fields.
                 FillCreateTab(form, Nric, "")
                 Answer("OK")
                 form.CreateButton1.PerformClick()
                 ' This ID differs from a valid one (see RuleTests) only in its check letter, so
                 ' only the NRIC check stops it.
                 FillCreateTab(form, "S1234567A", "Ana")
                 Answer("OK")
                 form.CreateButton1.PerformClick()
                 ' A name that holds the delimiter would add a field when the record is split on
                 ' it, shifting every later index, so the entry is refused.
                 FillCreateTab(form, Nric, "Ana#&%")
                 Answer("OK")
                 form.CreateButton1.PerformClick()
                 Assert.Equal("Blank field: You have 1 field left empty", Shown(0))
                 Assert.StartsWith("Error: Invalid NRIC detected", Shown(1))
                 Assert.Equal("Fatal error: Invalid data found in your appointment entry", Shown(2))
                 Assert.False(IO.Directory.Exists(PatientFolder(form, Nric)))
             End Sub)
    End Sub

    <Fact>
    Public Sub EnterInTheNricBoxFillsTheNameFromTheNewestRecord()
        OnUi(Sub()
                 Dim form = StartForm1()
                 ' The day stays below 10, so the single digit keeps every name at fourteen
                 ' digits; a two-digit day would make fifteen.
                 For day = 1 To 6
                     WriteRecord(PatientFolder(form, Nric), "2026010" & day & "090000.meltarex", Fields("Name" & day))
                 Next
                 form.UITextBox1.Text = Nric
                 ' OnKeyDown is protected, so Enter is delivered through CallPrivate instead of a
                 ' key press.
                 CallPrivate(form.UITextBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                 ' The newest record is the one with the highest timestamp name, here the sixth.
                 ' The last name comes from the values Fields supplies.
                 Assert.Equal("Name6", form.CreateTextBox1.Text)
                 Assert.Equal("Tan", form.CreateTextBox2.Text)
                 ' An ID with no folder clears the name filled in from the previous patient.
                 form.UITextBox1.Text = "T1234567J"
                 CallPrivate(form.UITextBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                 Assert.Equal("", form.CreateTextBox1.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub ShowOpenSaveAndDeleteAppointments()
        OnUi(Sub()
                 Dim form = StartForm1()
                 Dim folder = PatientFolder(form, Nric)
                 For day = 1 To 5
                     WriteRecord(folder, "2026010" & day & "090000.meltarex", Fields("Name" & day))
                 Next
                 ShowAppointments(form, Nric)
                 ' The list is ordered newest first, which is the reverse order of the timestamp
                 ' names.
                 Assert.Equal({"20260105090000.meltarex", "20260104090000.meltarex", "20260103090000.meltarex", "20260102090000.meltarex", "20260101090000.meltarex"}, ListedFiles(form))
                 ' Each row shows the day name, the date and a 12-hour time, then a line break and
                 ' the file name.
                 Assert.StartsWith("Monday, 05/01/2026, 09:00:00 AM" & vbCrLf, form.ColorListBox1.Items(0).Text)

                 ' Index 1 is the second newest record, so its fields load into the Edit boxes and
                 ' saving is enabled.
                 form.ColorListBox1.SelectedIndex = 1
                 Assert.Equal("Name4", form.EditTextBox1.Text)
                 Assert.Equal("Dr Lim", form.EditTextBox10.Text)
                 Assert.True(form.EditButton2.Enabled)

                 form.EditTextBox9.Text = "Fever"
                 ' Saving rewrites the same file in place. Only the first seven parts and the last
                 ' three are checked: index 9 holds the edited reason, 10 the doctor and 11 the
                 ' empty tail.
                 form.EditButton2.PerformClick()
                 Dim saved = Split(IO.File.ReadAllText(IO.Path.Combine(folder, "20260104090000.meltarex")), "#&%")
                 Assert.Equal({"", "Name4", "Tan", "Dentistry", "Level 2", "None", "20-01-2027"}, saved.Take(7).ToArray())
                 Assert.Equal({"Fever", "Dr Lim", ""}, saved.Skip(9).ToArray())
                 ' A save empties the list, so it must be shown again before another row can be
                 ' selected.
                 Assert.Equal(0, form.ColorListBox1.Items.Count)

                 ShowAppointments(form, Nric)
                 form.ColorListBox1.SelectedIndex = 0
                 ' Deleting the selected newest row removes both its file and its row, leaving
                 ' four. The empty Shown confirms that neither the offline save nor the delete
                 ' raised a dialog.
                 form.EditButton3.PerformClick()
                 Assert.False(IO.File.Exists(IO.Path.Combine(folder, "20260105090000.meltarex")))
                 Assert.Equal(4, form.ColorListBox1.Items.Count)
                 Assert.DoesNotContain("20260105090000.meltarex", ListedFiles(form))
                 Assert.Empty(Shown)
             End Sub)
    End Sub

    <Fact>
    Public Sub CorruptedRecordCanOnlyBeDeletedAndAnEmptyPatientHasNone()
        OnUi(Sub()
                 Dim form = StartForm1()
                 ' A record with only two fields cannot be split into the expected layout, so it
                 ' counts as corrupted.
                 WriteRecord(PatientFolder(form, Nric), "20260101090000.meltarex", "Ana", "Tan")
                 ShowAppointments(form, Nric)
                 ' Selecting the row raises the corruption error, so the reply is queued before
                 ' the selection.
                 Answer("OK")
                 form.ColorListBox1.SelectedIndex = 0
                 Assert.Equal("Error: Corrupted .meltarex file detected", Shown(0))
                 ' A corrupted record can be deleted but not saved.
                 Assert.False(form.EditButton2.Enabled)
                 Assert.True(form.EditButton3.Enabled)
                 form.EditButton3.PerformClick()
                 Assert.Equal(0, form.ColorListBox1.Items.Count)
                 Answer("OK")
                 ShowAppointments(form, Nric)
                 ' Listing a patient whose only record has been deleted gives the notice instead
                 ' of an empty list.
                 Assert.Equal("Notice: No appointments are found for that patient", Shown(1))
             End Sub)
    End Sub
End Class
