''' <summary>The rules that records rest on: the NRIC check, the folder names, the QR encryption and the listed names.</summary>
Public Class RuleTests
    ''' <summary>
    ''' The check covers the prefix, the check letter, the length and the digits. The pairs
    ''' S1234567D/S1234567A and S1234567D/T1234567D differ only in the check letter or only in the
    ''' prefix, and either change turns a valid ID invalid.
    ''' </summary>
    <Fact>
    Public Sub TestNricChecksPrefixCheckLetterLengthAndDigits()
        OnUi(Sub()
                 Dim form = StartForm1()
                 ' TestNRIC returns nothing, so its result is read from the private field
                 ' ValidOrInvalid after each call.
                 Dim valid = Function(id As String)
                                 CallPrivate(form, "TestNRIC", id)
                                 Return GetType(Global.ZendaBex.Form1).GetField("ValidOrInvalid", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form)
                             End Function
                 For Each id In {"S1234567D", "T1234567J", "F1234567N", "G1234567X", "S0000000J"}
                     Assert.True(valid(id), id)
                 Next
                 ' The last three IDs fail on form alone: one digit short, one digit too many, and
                 ' a letter among the digits.
                 For Each id In {"S1234567A", "T1234567D", "G1234567N", "A1234567D", "S123456D", "S12345678D", "S12A4567D"}
                     Assert.False(valid(id), id)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub ObfuscatedStringsComeBackForOddAndEvenLengths()
        OnUi(Sub()
                 Dim form = StartForm1()
                 ' A fixed output pins the mapping, and the round trips cover odd (9, 1), even (8)
                 ' and empty lengths.
                 Assert.Equal("ECADB", form.ObfuscateString("ABCDE"))
                 For Each plain In {"S1234567D", "ABCDEFGH", "X", ""}
                     Assert.Equal(plain, form.UnObfuscateString(form.ObfuscateString(plain)))
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub AesRoundTripsAndGivesEmptyForAnIVOfAnotherLength()
        OnUi(Sub()
                 Dim form = StartForm1()
                 ' The key is 32 characters and the IV 16.
                 Dim key = New String("k"c, 32)
                 Dim iv = New String("v"c, 16)
                 Dim record = "#&%Ana#&%Tan#&%"
                 Dim cipher As String = CallPrivate(form, "AESEncryption", record, key, iv)
                 Assert.NotEqual("", cipher)
                 Assert.NotEqual(record, cipher)
                 Assert.Equal(record, CallPrivate(form, "AESDecryption", cipher, key, iv))
                 ' The test expects an empty string, not an exception, both when decrypting with a
                 ' different IV and when encrypting with an IV of the wrong length.
                 Assert.Equal("", CallPrivate(form, "AESDecryption", cipher, key, New String("w"c, 16)))
                 Assert.Equal("", CallPrivate(form, "AESEncryption", record, key, New String("v"c, 31)))
             End Sub)
    End Sub

    <Fact>
    Public Sub AddStringListsOnlyNamesOfFourteenDigitsThatFormADate()
        OnUi(Sub()
                 Dim form = StartForm1()
                 ' Only the first name qualifies. The others are one digit short, have a month of
                 ' 13, end in a letter, or have no digits, and all are skipped without a row.
                 For Each name In {"20260115093000.meltarex", "2026011509300.meltarex", "20261315093000.meltarex", "2026011509300X.meltarex", "notes.meltarex"}
                     CallPrivate(form, "AddString", name)
                 Next
                 Assert.Equal({"Thursday, 15/01/2026, 09:30:00 AM" & vbCrLf & "20260115093000.meltarex"},
                              form.ColorListBox1.Items.Cast(Of Object).Select(Function(i) i.Text).ToArray())
             End Sub)
    End Sub
End Class
