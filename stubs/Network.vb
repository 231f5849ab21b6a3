' Stand-in for one member of Visual Basic's runtime: under Mono, My.Computer.Network.DownloadFile
' with showUI True throws inside the runtime's progress dialog. This one hands on to the runtime's
' own DownloadFile without the dialog; every other member is the runtime's.
Namespace My

    Partial Friend Class MyComputer
        Private ReadOnly networkWithoutDialog As New Network

        Public Shadows ReadOnly Property Network As Network
            Get
                Return networkWithoutDialog
            End Get
        End Property
    End Class

    Friend Class Network
        Inherits Microsoft.VisualBasic.Devices.Network

        Public Overloads Sub DownloadFile(ByVal address As String, ByVal destinationFileName As String, ByVal userName As String, ByVal password As String, ByVal showUI As Boolean, ByVal connectionTimeout As Integer, ByVal overwrite As Boolean)
            MyBase.DownloadFile(address, destinationFileName, userName, password, False, connectionTimeout, overwrite)
        End Sub
    End Class
End Namespace
