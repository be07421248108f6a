' Stand-in for one member of Visual Basic's run-time library: My.Computer.Network.DownloadFile.
' Mono's runtime fails when the target folder does not exist, where .NET Framework creates it;
' this creates the folder, then hands on to the runtime's own DownloadFile.
Namespace My
    Partial Friend Class MyComputer
        Private ReadOnly FolderCreatingNetwork As New NetworkCreatingFolders

        Public Shadows ReadOnly Property Network As NetworkCreatingFolders
            Get
                Return FolderCreatingNetwork
            End Get
        End Property
    End Class

    Friend Class NetworkCreatingFolders
        Inherits Global.Microsoft.VisualBasic.Devices.Network

        Public Shadows Sub DownloadFile(address As String, destinationFileName As String, userName As String, password As String,
                                        showUI As Boolean, connectionTimeout As Integer, overwrite As Boolean, onUserCancel As FileIO.UICancelOption)
            IO.Directory.CreateDirectory(destinationFileName.Substring(0, destinationFileName.LastIndexOfAny({"\"c, "/"c})))
            MyBase.DownloadFile(address, destinationFileName, userName, password, showUI, connectionTimeout, overwrite, onUserCancel)
        End Sub
    End Class
End Namespace
