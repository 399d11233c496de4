Imports System.IO
Imports System.IO.Compression

' The windows share the X display and the cursor, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ServerSettingsTests
    ''' <summary>
    ''' The subclass reaches the protected mouse handlers, so the test can fake a press, drag and
    ''' release without real input.
    ''' </summary>
    Private Class DraggedWindow
        Inherits ServerSettings
        Sub Press()
            ' The event's own coordinates are all zero, so where the window moves depends only on
            ' Cursor.Position.
            OnMouseDown(New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        End Sub
        Sub Drag()
            OnMouseMove(New MouseEventArgs(MouseButtons.Left, 0, 0, 0, 0))
        End Sub
        Sub Release()
            OnMouseUp(New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        End Sub
    End Class

    <Fact>
    Sub DraggingMovesTheWindowWithTheCursorUntilReleased()
        Using window As New DraggedWindow()
            window.Left = 420
            window.Top = 100
            Cursor.Position = New Point(500, 150)
            window.Press()
            Cursor.Position = New Point(600, 250)
            window.Drag()
            ' On press the cursor sits (80, 50) from the window's corner, so the cursor at (600,
            ' 250) puts the window at (520, 200).
            Assert.Equal(New Point(520, 200), window.Location)
            window.Release()
            Cursor.Position = New Point(700, 300)
            window.Drag()
            ' After release, a move with the left button still reported must leave the window
            ' where it was.
            Assert.Equal(New Point(520, 200), window.Location)
        End Using
    End Sub

    <Fact>
    Sub RoundRectPutsEachCornerArcInABoxTwiceTheCurve()
        ' With curve 5, each corner arc fits a 10x10 box, so its ends sit 5 in from the corner,
        ' e.g. (95, 0) and (100, 5) top right.
        Using path = MonoFlat.RoundRect(New Rectangle(0, 0, 100, 40), 5)
            ' Rounding to whole points lets the arc ends compare exactly with the expected
            ' corners.
            Dim points = path.PathPoints.Select(Function(p) New Point(CInt(p.X), CInt(p.Y))).ToList()
            For Each corner In {New Point(5, 0), New Point(95, 0), New Point(100, 5), New Point(100, 35),
                                New Point(95, 40), New Point(5, 40), New Point(0, 35), New Point(0, 5)}
                Assert.Contains(corner, points)
            Next
            ' The bounds check shows no arc bulges past the rectangle.
            Assert.Equal(New Rectangle(0, 0, 100, 40), Rectangle.Round(path.GetBounds()))
        End Using
    End Sub

    ''' <summary>
    ''' Each entry holds its own name as text, so every unpacked file can be checked by reading it
    ''' back.
    ''' </summary>
    Private Shared Function Archive(ParamArray names As String()) As Byte()
        Using stream As New MemoryStream()
            Using zip As New ZipArchive(stream, ZipArchiveMode.Create)
                For Each name In names
                    Using writer As New StreamWriter(zip.CreateEntry(name).Open())
                        writer.Write(name)
                    End Using
                Next
            End Using
            ' The ZipArchive is disposed before ToArray, so the archive is complete when it is
            ' read.
            Return stream.ToArray()
        End Using
    End Function

    <Fact>
    Sub ButtonDownloadsBothArchivesAndUnpacksThemIntoTheServerFolder()
        Dim folder = Path.GetFullPath("C:\FiveMServerCreator\")
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        ' Files from an earlier setup are replaced.
        Directory.CreateDirectory(Path.Combine(folder, "resources"))
        ' Old contents under two entry names show that unpacking replaces existing files.
        File.WriteAllText(Path.Combine(folder, "resources/readme.txt"), "old")
        File.WriteAllText(Path.Combine(folder, "server.cfg"), "old")
        Dim archives As New Dictionary(Of String, Byte()) From {
            {"/resources.zip", Archive("resources/sample/fxmanifest.lua", "resources/readme.txt")},
            {"/server.zip", Archive("server.cfg", "run.sh")}}
        Dim asked As New List(Of String)
        ' These are the shared default instances, the same windows Form1 opens.
        Dim forms = Global.LandaTix.My.MyProject.Forms
        Dim setup = forms.ServerSettings
        Using host As New Net.HttpListener()
            host.Prefixes.Add("http://127.0.0.1:8766/")
            host.Start()
            ' The background server answers two requests, one per archive, in arrival order; a
            ' path it does not know throws on that thread.
            Threading.Tasks.Task.Run(
                Sub()
                    For Each request In archives
                        Dim context = host.GetContext()
                        ' Each download takes longer than the timers' interval.
                        Threading.Thread.Sleep(1500)
                        asked.Add(context.Request.Url.AbsolutePath)
                        Dim body = archives(context.Request.Url.AbsolutePath)
                        context.Response.OutputStream.Write(body, 0, body.Length)
                        context.Response.Close()
                    Next
                End Sub)
            For Each timer In {setup.Timer1, setup.Timer2, setup.Timer3, setup.Timer4}
                timer.Interval = 500
            Next
            forms.Form1.Show()
            forms.Form1.Button1.PerformClick()
            ' Form1 hides itself as soon as the button is clicked.
            Assert.False(forms.Form1.Visible)
            Dim deadline = Now.AddSeconds(30)
            ' AndAlso binds tighter than OrElse, so the wait ends once setup is closed and Form1
            ' is back, or after 30 seconds; DoEvents keeps the timers firing.
            Do Until setup.IsDisposed AndAlso forms.Form1.Visible OrElse Now > deadline
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
        End Using
        Assert.True(setup.IsDisposed)
        Assert.True(forms.Form1.Visible)
        ' The resources archive must be asked for before the server archive.
        Assert.Equal({"/resources.zip", "/server.zip"}, asked)
        For Each name In {"resources/sample/fxmanifest.lua", "resources/readme.txt", "server.cfg", "run.sh"}
            Assert.Equal(name, File.ReadAllText(Path.Combine(folder, name)))
        Next
        ' Both downloaded zip files are removed once they are unpacked.
        Assert.False(File.Exists(folder & "\resources.zip"))
        Assert.False(File.Exists(folder & "\server.zip"))
    End Sub
End Class
