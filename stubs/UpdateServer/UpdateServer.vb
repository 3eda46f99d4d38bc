' A stand-in for the product's download server, which cannot be reached here. It answers every
' GET on 127.0.0.1 with the text of a version file of its own, whatever the URL, so the program's
' update check can be pointed at it as an HTTP proxy (http_proxy=http://127.0.0.1:8085).
' Usage: UpdateServer.exe [port (default 8085)] [version file (default version.txt beside the exe)]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module UpdateServer

    Sub Main(args() As String)
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8085)
        Dim file As String = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "version.txt"))
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Serving " & file & " on http://127.0.0.1:" & port)

        Do
            ' A client that drops the connection early costs only its own request.
            Try
                Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                    ' The request line is "GET <path or absolute URL> HTTP/1.x"; the headers up to the
                    ' blank line are read and ignored.
                    Dim reader As New StreamReader(stream, Encoding.ASCII)
                    Dim requestLine As String = reader.ReadLine()
                    Dim header As String = requestLine
                    Do While Not String.IsNullOrEmpty(header)
                        header = reader.ReadLine()
                    Loop
                    Console.WriteLine(requestLine)

                    ' The file is read on every request, so a changed version is served at once.
                    ' It is trimmed, so a final line break does not show in the program's message.
                    Dim bytes() As Byte = Encoding.UTF8.GetBytes(System.IO.File.ReadAllText(file).Trim())
                    Dim head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Type: text/plain" & vbCrLf &
                                                                "Content-Length: " & bytes.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    stream.Write(head, 0, head.Length)
                    stream.Write(bytes, 0, bytes.Length)
                End Using
            Catch ex As IOException
                Console.WriteLine(ex.Message)
            End Try
        Loop
    End Sub

End Module
