' Stand-in for the maker's web server, which can't be had here. A small HTTP server on 127.0.0.1 that the
' program reaches as its proxy (http_proxy=http://127.0.0.1:PORT), so the URLs in the code stay as written.
' It answers from the data files beside it:
'   .../holiday_list.php  POST P_CODE  -> the lines of holidays.csv ("yyyyMMdd,name") for a known product
'   .../version.php       POST P_CODE  -> "version,download url" of that product from versions.csv
' Usage: mono WebServer.exe [port] (default 8080). Runs until it is stopped.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module Program

    Private ReadOnly DataFolder As String = AppDomain.CurrentDomain.BaseDirectory

    Sub Main(ByVal args() As String)
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8080)
        ' Plain TCP: HttpListener refuses a proxied request whose Host is not its own.
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("listening on 127.0.0.1:" & port)
        Serve(listener)
    End Sub

    Private Sub Serve(ByVal listener As TcpListener)
        Do
            Try
                Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                    Answer(stream)
                End Using
            Catch ex As SocketException
                Return
            Catch ex As IOException
            End Try
        Loop
    End Sub

    ''' <summary>Reads one request (request line, headers, a Content-Length body) and writes the answer.</summary>
    Private Sub Answer(ByVal stream As NetworkStream)
        Dim reader As New BinaryReader(stream)
        Dim head As New StringBuilder()
        Do Until head.ToString().EndsWith(vbCrLf & vbCrLf)
            head.Append(ChrW(reader.ReadByte()))
        Loop
        Dim lines As String() = head.ToString().Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Dim length As Integer = 0
        For Each line As String In lines
            If line.StartsWith("Content-Length:", StringComparison.OrdinalIgnoreCase) Then length = CInt(line.Substring(15).Trim())
        Next
        Dim form = Web.HttpUtility.ParseQueryString(Encoding.UTF8.GetString(reader.ReadBytes(length)))
        Dim target As String = lines(0).Split(" "c)(1)
        Dim path As String = If(Uri.IsWellFormedUriString(target, UriKind.Absolute), New Uri(target).AbsolutePath, target)
        Dim text As String = Nothing
        If path.EndsWith("/holiday_list.php") Then
            text = HolidayList(form("P_CODE"))
        ElseIf path.EndsWith("/version.php") Then
            text = Version(form("P_CODE"))
        End If
        Console.WriteLine(lines(0) & " -> " & If(text Is Nothing, "404", "200"))

        Dim body As Byte() = Encoding.UTF8.GetBytes(If(text, "not found"))
        Dim header As String = "HTTP/1.1 " & If(text Is Nothing, "404 Not Found", "200 OK") & vbCrLf &
            "Content-Type: text/plain; charset=utf-8" & vbCrLf & "Content-Length: " & body.Length & vbCrLf &
            "Connection: close" & vbCrLf & vbCrLf
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(header)
        stream.Write(bytes, 0, bytes.Length)
        stream.Write(body, 0, body.Length)
    End Sub

    ''' <summary>The holiday list, for a product the server knows (one listed in versions.csv); empty otherwise.</summary>
    Private Function HolidayList(ByVal productCode As String) As String
        If FindProduct(productCode) Is Nothing Then Return ""
        Return File.ReadAllText(Path.Combine(DataFolder, "holidays.csv"), Encoding.UTF8)
    End Function

    ''' <summary>"version,url" of the product's newest release; empty for an unknown product.</summary>
    Private Function Version(ByVal productCode As String) As String
        Dim fields As String() = FindProduct(productCode)
        Return If(fields Is Nothing, "", fields(1) & "," & fields(2))
    End Function

    Private Function FindProduct(ByVal productCode As String) As String()
        For Each line As String In File.ReadAllLines(Path.Combine(DataFolder, "versions.csv"), Encoding.UTF8)
            Dim fields As String() = line.Split(","c)
            If fields.Length >= 3 AndAlso fields(0) = productCode Then Return fields
        Next
        Return Nothing
    End Function

End Module
