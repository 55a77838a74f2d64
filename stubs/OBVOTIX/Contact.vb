' Stand-in for the maker's OBVOTIX framework: reaching support through the system's default
' handlers, and telling whether a host on the internet can be reached.
Public Class Contact
    Public Shared Sub SendEMail()
        GotoWeb("mailto:support@goodinassociates.example")
    End Sub

    ''' <summary>Opens the address or file with the system's default handler, telling the user when there is none.</summary>
    Public Shared Sub GotoWeb(ByVal URL As String)
        Try
            Process.Start(URL)
        Catch ex As Exception
            MsgBox("No program on this system opens " & URL & ".", MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class

Public Class Internet
    Public Shared Function IsInternetAccessible(ByVal Host As String) As Boolean
        Try
            Using Client As New Net.Sockets.TcpClient
                Return Client.ConnectAsync(Host, 80).Wait(3000)
            End Using
        Catch
            Return False
        End Try
    End Function
End Class
