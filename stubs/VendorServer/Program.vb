' Stand-in for the vendor's web service (http://webservices.vendor.example:50303/webservices/) that
' frmDebug calls. It listens on 127.0.0.1 and answers requests sent to it as to an HTTP proxy (the
' full URL in the request line; run the program with http_proxy=http://127.0.0.1:PORT):
'   dualmike/requestusr1code.php, dualheadset/requestusr7code.php: a fresh 16-digit code, encrypted
'     with _3desLib's KEY and IV (TripleDES, Base64);
'   dualmike/dualmikeupdater.php?version=X: "OK" when X is not older than the offered version,
'     else the name of the offered setup file;
'   dualmike/<that name>: the file, from the served folder; 404 for anything else.
' Usage: VendorServer [PORT] [--offer VERSION] [--file NAME] [--dir FOLDER]
' (defaults: 50303, 1.40, DualMikeSetup.exe, the folder of VendorServer.exe)
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Text

Module Program
    Dim offer As New Version("1.40")
    Dim setupFile As String = "DualMikeSetup.exe"
    Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
    Dim rng As New Random()

    Sub Main(args As String())
        Dim port As Integer = 50303
        For i = 0 To args.Length - 1
            Select Case args(i)
                Case "--offer" : i += 1 : offer = New Version(args(i))
                Case "--file" : i += 1 : setupFile = args(i)
                Case "--dir" : i += 1 : folder = args(i)
                Case Else : port = CInt(args(i))
            End Select
        Next
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Vendor server stand-in on 127.0.0.1:" & port & ", offering " & setupFile & " " & offer.ToString() & " from " & folder)
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Serve(client.GetStream())
                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Sub Serve(stream As NetworkStream)
        Dim reader As New StreamReader(stream, Encoding.ASCII)
        Dim requestLine As String = reader.ReadLine()
        Do While reader.ReadLine() <> ""
        Loop
        Console.WriteLine(requestLine)
        ' "GET http://host:port/path?query HTTP/1.1"; a bare "/path" is taken too.
        Dim url As New Uri(New Uri("http://localhost/"), requestLine.Split(" "c)(1))
        Dim path As String = url.AbsolutePath
        If path.EndsWith("/webservices/dualmike/requestusr1code.php") OrElse path.EndsWith("/webservices/dualheadset/requestusr7code.php") Then
            Dim code As String = ""
            For n = 1 To 16
                code &= rng.Next(10).ToString()
            Next
            Console.WriteLine("  code " & code)
            Reply(stream, "200 OK", Encoding.ASCII.GetBytes(Encrypt(code)))
        ElseIf path.EndsWith("/webservices/dualmike/dualmikeupdater.php") Then
            Dim asked As Version = Nothing
            Dim q As String = Uri.UnescapeDataString(url.Query.TrimStart("?"c))
            Dim askedText As String = q.Split("&"c).Where(Function(p) p.StartsWith("version=")).Select(Function(p) p.Substring(8)).FirstOrDefault()
            Reply(stream, "200 OK", Encoding.ASCII.GetBytes(If(Version.TryParse(askedText, asked) AndAlso asked >= offer, "OK", setupFile)))
        ElseIf path.EndsWith("/webservices/dualmike/" & setupFile) AndAlso File.Exists(IO.Path.Combine(folder, setupFile)) Then
            Reply(stream, "200 OK", File.ReadAllBytes(IO.Path.Combine(folder, setupFile)))
        Else
            Reply(stream, "404 Not Found", Encoding.ASCII.GetBytes("Not Found"))
        End If
    End Sub

    ' Mono's client, sent through a proxy, reads Proxy-Connection, not Connection: without it, it
    ' keeps the closed connection for the next request, which then fails now and then.
    Sub Reply(stream As NetworkStream, status As String, body As Byte())
        Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & "Proxy-Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(body, 0, body.Length)
    End Sub

    Function Encrypt(text As String) As String
        Using des As TripleDES = TripleDES.Create()
            des.Key = Encoding.ASCII.GetBytes(_3desLib.KEY)
            des.IV = Encoding.ASCII.GetBytes(_3desLib.IV)
            Dim dati As Byte() = Encoding.UTF8.GetBytes(text)
            Return Convert.ToBase64String(des.CreateEncryptor().TransformFinalBlock(dati, 0, dati.Length))
        End Using
    End Function
End Module
