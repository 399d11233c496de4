''' <summary>
''' Each timer tick does one step, stops its own timer and starts the next, so every step runs once
''' in order.
''' Timer2 and Timer4 tick without a step until their download has finished.
''' </summary>
Public Class ServerSettings
    Dim draggable As Boolean
    Dim mouseX As Integer
    Dim mouseY As Integer
    Dim wClient As New Net.WebClient
    Friend serverpath As String = "C:\FiveMServerCreator\"
    Dim resourcesZip As String = serverpath & "\resources.zip"
    Private Sub ServerSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Form1.Hide()
        Timer1.Start()
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        My.Application.DoEvents()
        ' The download runs in the background; Timer2 waits until it has finished.
        wClient.DownloadFileAsync(New Uri(ConfigurationManager.AppSettings("ResourcesUrl")), serverpath & "\resources.zip")
        Timer1.Stop()
        Timer2.Start()
    End Sub


    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        If wClient.IsBusy Then Exit Sub
        Dim destination As String = serverpath
        Dim ZipToUnpack As String = resourcesZip
        ' ExtractToDirectory throws if a file it would write already exists in the destination
        ' folder, so the archive is unpacked into a new folder and moved over it, replacing such files.
        Dim unpacked As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        System.IO.Compression.ZipFile.ExtractToDirectory(ZipToUnpack, unpacked)
        My.Computer.FileSystem.MoveDirectory(unpacked, destination, True)
        My.Application.DoEvents()
        Timer2.Stop()
        Timer3.Start()
    End Sub

    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        My.Computer.FileSystem.DeleteFile(resourcesZip)
        My.Application.DoEvents()
        ' Timer2 waited for the first download, so wClient is free for this one; Timer4 waits until
        ' it has finished.
        wClient.DownloadFileAsync(New Uri(ConfigurationManager.AppSettings("ServerUrl")), serverpath & "\server.zip")

        My.Application.DoEvents()
        Timer4.Start()
        Timer3.Stop()

    End Sub

    Private Sub Timer4_Tick(sender As Object, e As EventArgs) Handles Timer4.Tick

        If wClient.IsBusy Then Exit Sub
        Dim destination As String = serverpath
        Dim ZipToUnpack As String = serverpath & "\server.zip"
        Dim unpacked As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        System.IO.Compression.ZipFile.ExtractToDirectory(ZipToUnpack, unpacked)
        My.Computer.FileSystem.MoveDirectory(unpacked, destination, True)
        My.Application.DoEvents()
        My.Computer.FileSystem.DeleteFile(ZipToUnpack)
        Me.Close()
        Form1.Show()
    End Sub
    Private Sub ServerSettings_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
        draggable = True 'change value of draggable to True 
        ' This is the cursor's offset from the form's corner. With the cursor at X 500 and Left at
        ' 420 it is 80, so moving the cursor to 600 sets Left to 520.
        mouseX = Cursor.Position.X - Me.Left 'change the mouseX variable to current X position of the mouse - the current left-most position of the form
        mouseY = Cursor.Position.Y - Me.Top 'change the mouseY variable to current Y position of the mouse - the current top-most position of the form
    End Sub

    Private Sub ServerSettings_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseMove
        If draggable = True Then
            Me.Top = Cursor.Position.Y - mouseY 'Change the form's top Y coordinate
            Me.Left = Cursor.Position.X - mouseX
        Else
            Exit Sub
        End If
    End Sub
    Private Sub ServerSettings_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseUp
        draggable = False
    End Sub
End Class
