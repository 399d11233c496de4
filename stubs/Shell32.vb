' Stand-in for Shell32.Shell, the COM class "Microsoft Shell Controls And Automation" of Windows,
' which this machine does not have. The program only creates it.
Namespace Global.Shell32
    Public Class Shell
    End Class
End Namespace
