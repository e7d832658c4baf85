' Test helper: the radio stand-in (stubs/radio) joined by socat to a pseudo-terminal linked as
' COMn in the program's current folder.
Public Class RadioLink
    Implements IDisposable

    Private ReadOnly socat As Process
    Public ReadOnly Link As String
    Private silenced As Boolean

    ''' <summary>Starts the stand-in with its arguments; with no product, the line has no radio.</summary>
    Public Sub New(port As Integer, product As String, ParamArray args As String())
        Link = Path.Combine(Directory.GetCurrentDirectory(), "COM" & port)
        Dim exe As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/radio/bin/Release/net48/radio.exe"))
        Dim peer As String = If(product = "", "sleep 600", "mono " & exe & " " & product & " " & String.Join(" ", args))
        Dim psi As New ProcessStartInfo("socat", "PTY,link=" & Link & ",raw,echo=0 EXEC:""" & peer & """") With {.UseShellExecute = False}
        ' The program's process needs the ioctl library; the stand-in's does not.
        psi.EnvironmentVariables.Remove("LD_PRELOAD")
        socat = Process.Start(psi)
        Ui.WaitFor(Function() File.Exists(Link), 10)
        Threading.Thread.Sleep(300)
    End Sub

    ''' <summary>The bytes of an image file in the program's .dat layout.</summary>
    Public Shared Function Image(file As String) As Integer()
        Return IO.File.ReadAllLines(file).
            Where(Function(l) Not l.StartsWith("C") AndAlso Not l.StartsWith("*")).
            SelectMany(Function(l) l.Split(","c)).Select(Function(h) Convert.ToInt32(h, 16)).ToArray()
    End Function

    ''' <summary>The radio stops answering (it is paused); the line stays open.</summary>
    Public Sub Silence()
        Process.Start("pkill", "-STOP -P " & socat.Id).WaitForExit()
        silenced = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If silenced Then Process.Start("pkill", "-KILL -P " & socat.Id).WaitForExit()
        Try
            If Not socat.HasExited Then socat.Kill()
        Catch ex As InvalidOperationException
            ' socat ended on its own between the check and the kill, as its radio was killed above.
        End Try
        socat.WaitForExit()
        File.Delete(Link)
    End Sub

End Class
