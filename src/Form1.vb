''' <summary>
''' Clicking the button creates the ServerSettings.serverpath folder, then opens the ServerSettings
''' window.
''' </summary>
Public Class Form1
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        My.Computer.FileSystem.CreateDirectory(ServerSettings.serverpath)
        ServerSettings.Show()
    End Sub
End Class
