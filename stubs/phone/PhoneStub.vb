''' <summary>
''' Stand-in for the IP phone's web server (stub): the phone is a device that can't be had here.
''' Usage: PhoneStub.exe PORT SCREENFILE USER PASSWORD
''' It listens on 127.0.0.1:PORT, asks for Basic auth with USER and PASSWORD, and answers
''' GET "/!mod cmd PHONE FORMS xml_dump" with the XML file SCREENFILE, read anew on each request,
''' so rewriting the file changes the phone's screen.
''' </summary>
Public Module PhoneStub

    Public Sub Main(ByVal args As String())
        Serve(CInt(args(0)), args(1), args(2), args(3))
    End Sub

    ''' <summary>
    ''' Answers one request a connection until the process ends.
    ''' </summary>
    Public Sub Serve(ByVal port As Integer, ByVal screenFile As String, ByVal user As String, ByVal password As String)
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, port)
        Dim expected As String = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(user & ":" & password))
        listener.Start()
        Do
            Using client As Net.Sockets.TcpClient = listener.AcceptTcpClient()
                Try
                    Answer(client.GetStream(), screenFile, expected)
                Catch ex As Exception
                    Console.Error.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Private Sub Answer(ByVal stream As Stream, ByVal screenFile As String, ByVal expected As String)
        Dim reader As New StreamReader(stream, Encoding.ASCII)
        Dim request() As String = (reader.ReadLine() & "").Split(" "c)
        Dim auth As String = ""
        Dim line As String = reader.ReadLine()
        Do While line <> ""
            If line.StartsWith("Authorization:", StringComparison.OrdinalIgnoreCase) Then auth = line.Substring(14).Trim()
            line = reader.ReadLine()
        Loop
        Dim status As String = "404 Not Found"
        Dim headers As String = ""
        Dim body() As Byte = New Byte() {}
        If auth <> expected Then
            ' HttpWebRequest sends its credentials only after this challenge.
            status = "401 Unauthorized"
            headers = "WWW-Authenticate: Basic realm=""phone""" & vbCrLf
        ElseIf request(0) = "GET" AndAlso request.Length > 1 AndAlso Uri.UnescapeDataString(request(1)) = "/!mod cmd PHONE FORMS xml_dump" Then
            ' The trailing space is part of the phone's status line, and the program checks it.
            status = "200 OK "
            headers = "Content-Type: text/xml" & vbCrLf
            ' Shared for writing too, so the screen can be rewritten while it is being read.
            Using f As New FileStream(screenFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), m As New MemoryStream
                f.CopyTo(m)
                body = m.ToArray()
            End Using
        End If
        Dim head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & headers & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(body, 0, body.Length)
    End Sub

End Module
