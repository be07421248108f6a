' Handles application events: at startup it loads the QR encoding library from an embedded
' resource when the runtime can't find it, mirrors network availability onto Form1's status icon
' and flag, and passes a second launch's first argument into an open-with dialog.
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Render
Imports System.Drawing.Imaging

Namespace My
Partial Friend Class MyApplication

    Private Sub AppStart(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        ' Registered in Startup, before the main form runs, so later loads of the QR library can
        ' fall back to this handler.
        AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf ResolveAssemblies
    End Sub

    Private Function ResolveAssemblies(ByVal sender As Object, ByVal e As System.ResolveEventArgs) As System.Reflection.Assembly
        ' Only the simple name is compared, so any version or key in the requested full name is
        ' ignored.
        Dim desiredAssembly As New System.Reflection.AssemblyName(e.Name)
        If desiredAssembly.Name = "Gma.QrCodeNet.Encoding" Then
            Return System.Reflection.Assembly.Load(My.Resources.Gma_QrCodeNet_Encoding)
        End If
        ' Nothing tells the runtime this handler can't supply any other assembly.
        Return Nothing
    End Function

    Private Sub MyApplication_NetworkAvailabilityChanged(sender As Object, e As Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged
        If My.Computer.Network.IsAvailable Then
            Form1.ToolStripStatusLabel4.Image = My.Resources._1385925708_bullet_green
            Form1.NetworkAvailability = True
        Else
            Form1.ToolStripStatusLabel4.Image = My.Resources._1385925709_bullet_red
            Form1.NetworkAvailability = False
        End If
    End Sub

    Private Sub MyApplication_StartupNextInstance(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
        ' A repeat launch without arguments does nothing; otherwise only the first argument is
        ' stored on Form1 before the modal dialog opens.
        If e.CommandLine.Count <> 0 Then
            Form1.OpenWithFileDirectory = e.CommandLine(0)
            Dim openWithForm = New OpenWithDialog()
            openWithForm.ShowDialog()
        End If
    End Sub
End Class
End Namespace
