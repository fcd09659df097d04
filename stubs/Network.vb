' Stand-in for one member of Visual Basic's runtime that fails under Mono: DownloadFile with showUI
' True throws inside the runtime's progress dialog. My.Computer.Network is this Network here, which
' hands the download on to the runtime's own, without that dialog.
Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property Network As Network
            Get
                Return New Network
            End Get
        End Property
    End Class

    Friend Class Network
        Inherits Microsoft.VisualBasic.Devices.Network

        Public Shadows Sub DownloadFile(ByVal address As String, ByVal destinationFileName As String, ByVal userName As String, ByVal password As String, ByVal showUI As Boolean, ByVal connectionTimeout As Integer, ByVal overwrite As Boolean)
            MyBase.DownloadFile(address, destinationFileName, userName, password, False, connectionTimeout, overwrite)
        End Sub
    End Class
End Namespace
