Imports System.Net

''' <summary>
''' The web server stand-in (stubs/WebServer) started for a test on a free loopback port, answering from a
''' versions.csv of the test's own (and a holidays.csv, when given), and made the proxy of the program's web
''' requests while it lives.
''' Stopped (or never started) it leaves the proxy pointing at a port where nothing listens.
''' </summary>
Friend Class WebServerStandIn
    Implements IDisposable

    Private ReadOnly savedProxy As IWebProxy = WebRequest.DefaultWebProxy
    Private ReadOnly folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "updateserver-" & Guid.NewGuid().ToString("N"))
    Private server As Process

    ''' <summary>
    ''' The stand-in's data: this product at version, with its download page url, and the holiday list (the
    ''' shipped one when none is given); nothing when running is False.
    ''' </summary>
    Public Sub New(ByVal running As Boolean, Optional ByVal version As String = "", Optional ByVal url As String = "", Optional ByVal holidays As String = Nothing)
        Dim port As Integer = FreePort()
        If running Then
            IO.Directory.CreateDirectory(folder)
            For Each name As String In {"WebServer.exe", "holidays.csv"}
                IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), IO.Path.Combine(folder, name))
            Next
            If holidays IsNot Nothing Then IO.File.WriteAllText(IO.Path.Combine(folder, "holidays.csv"), holidays)
            IO.File.WriteAllText(IO.Path.Combine(folder, "versions.csv"), MySetting.ProductCode & "," & version & "," & url & vbLf)
            server = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(folder, "WebServer.exe") & """ " & port) With {
                .UseShellExecute = False, .RedirectStandardOutput = True})
            Assert.StartsWith("listening", server.StandardOutput.ReadLine())
        End If
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
    End Sub

    Private Shared Function FreePort() As Integer
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    ''' <summary>The running program's version with its last part raised by n (n = 0: the same version).</summary>
    Public Shared Function RunningVersionPlus(ByVal n As Integer) As String
        Dim v As Version = GetType(ComUpdate).Assembly.GetName().Version
        Return New Version(v.Major, v.Minor, v.Build, v.Revision + n).ToString()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        WebRequest.DefaultWebProxy = savedProxy
        If server Is Nothing Then Return
        server.Kill()
        server.WaitForExit()
        server.Dispose()
        IO.Directory.Delete(folder, True)
    End Sub

End Class
