Imports System.Collections.ObjectModel
Imports Microsoft.VisualBasic.ApplicationServices

''' <summary>
''' Start-up state, loading the QR library from embedded resources, and opening record files passed
''' on the command line, including by a second launch.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainFormStartsWithItsTabsQRCodesAndSettings()
        OnUi(Sub()
                 Dim form = StartForm1(offline:=False)
                 ' The tab captions are padded with spaces, and the match is exact.
                 Assert.Equal({"      Create appointment      ", "      Edit appointment      ", "      Settings      ", "      About      "},
                              form.MainTabbingControl.TabPages.Cast(Of TabPage).Select(Function(t) t.Text).ToArray())
                 Assert.Equal("SAMPLEONLINEDATA", form.OnlineQRGraphic.Text)
                 Assert.Equal("SAMPLEOFFLINEDATA", form.OfflineQRGraphic.Text)
                 Assert.Equal(Global.ZendaBex.My.Settings.FTPLink, form.FTPTextBox1.Text)
                 Assert.Equal(Global.ZendaBex.My.Settings.LocalDir, form.AppTextBox1.Text)
                 Assert.Equal("Meltarex QR Data Manager", form.Text)
                 Assert.StartsWith("Version ", form.AboutLabel2.Text)
                 Assert.StartsWith("Meltarex QR Data Manager", form.AboutLabel1.Text)
                 Assert.Contains("QRCoder", form.TextBox1.Text)
                 Assert.True(form.Timer3.Enabled) ' first run: the balloon hint
             End Sub)
    End Sub

    <Fact>
    Public Sub QRLibraryIsServedFromTheEmbeddedResource()
        OnUi(Sub()
                 ' A request naming the embedded library is served from resources. Any other name
                 ' gets Nothing, which leaves the load unresolved.
                 Dim library As Reflection.Assembly = CallPrivate(Global.ZendaBex.My.Application, "ResolveAssemblies", Nothing, New ResolveEventArgs("Gma.QrCodeNet.Encoding, Version=1.0.0.0"))
                 Assert.NotNull(library.GetType("Gma.QrCodeNet.Encoding.Windows.Forms.QrCodeGraphicControl"))
                 Assert.Null(CallPrivate(Global.ZendaBex.My.Application, "ResolveAssemblies", Nothing, New ResolveEventArgs("Other.Library")))
             End Sub)
    End Sub

    <Fact>
    Public Sub RecordFileOpensInOpenWithDialog()
        OnUi(Sub()
                 Dim form = StartForm1()
                 Dim folder = NewFolder()
                 Dim first = WriteRecord(folder, "first.meltarex", Fields("Ana"))
                 Dim second = WriteRecord(folder, "second.meltarex", Fields("Ben"))
                 Dim corrupted = WriteRecord(folder, "short.meltarex", "Ana", "Tan")
                 ' As Form1_Load does with the command line (quoted when it holds a space).
                 form.OpenWithFileDirectory = """" & first & """"
                 Answer("Close")
                 ' ShowDialog returns once the record dialog is answered with Close, and the
                 ' message shows the fields of the file named in OpenWithFileDirectory.
                 Global.ZendaBex.My.Forms.OpenWithDialog.ShowDialog()
                 Assert.Contains("first.meltarex: First name: Ana" & vbCrLf & "Last name: Tan" & vbCrLf & "Department: Dentistry", Shown(0))
                 Assert.Contains("Doctor's Name: Dr Lim", Shown(0))
                 ' A second start while this one runs.
                 For Each path In {second, corrupted}
                     Answer("Close")
                     ' A second start of the single-instance application passes its arguments
                     ' here, and each file opens in a dialog that is answered with Close.
                     CallPrivate(Global.ZendaBex.My.Application, "MyApplication_StartupNextInstance", Nothing,
                                 New StartupNextInstanceEventArgs(New ReadOnlyCollection(Of String)({path}), True))
                 Next
                 Assert.Contains("second.meltarex: First name: Ben", Shown(1))
                 ' A two-field file is reported as corrupted, and the message includes its path.
                 Assert.Contains("File corrupted", Shown(2))
                 Assert.Contains(corrupted, Shown(2))
             End Sub)
    End Sub
End Class
