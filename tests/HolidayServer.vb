Imports System.Net

''' <summary>
''' The web server stand-in (stubs/WebServer) started for a test on a free loopback port, answering the
''' holiday-list POST from a holidays.csv of the test's own, and made the proxy of the program's web
''' requests while it lives.
''' </summary>
Friend Class HolidayServer
    Implements IDisposable

    Private ReadOnly savedProxy As IWebProxy = WebRequest.DefaultWebProxy
    Private ReadOnly folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "holidayserver-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly server As Process

    Public Sub New(ByVal holidays As String)
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()

        IO.Directory.CreateDirectory(folder)
        For Each name As String In {"WebServer.exe", "versions.csv"}
            IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), IO.Path.Combine(folder, name))
        Next
        IO.File.WriteAllText(IO.Path.Combine(folder, "holidays.csv"), holidays)
        server = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(folder, "WebServer.exe") & """ " & port) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        Assert.StartsWith("listening", server.StandardOutput.ReadLine())
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        WebRequest.DefaultWebProxy = savedProxy
        server.StandardInput.Close()
        If Not server.WaitForExit(5000) Then server.Kill()
        server.Dispose()
        IO.Directory.Delete(folder, True)
    End Sub

End Class
