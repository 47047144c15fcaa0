' STAND-IN: not the real thing. It stands in for the program's web site (its data file and the
' update it offers), the site's donate service and the analytics service's collect address.
' A small HTTP server on 127.0.0.1 that takes requests in proxy form for any host: start the
' program with http_proxy=http://127.0.0.1:PORT. Files come from its site/ folder by path, the
' donate service always answers "N" (not donated), a collect hit gets an empty 200, and every
' request line is printed.
Public Module WebSite

    Sub Main(my_Args As String())
        Dim my_Port As Integer = 8080
        If my_Args.Length > 0 Then my_Port = CInt(my_Args(0))
        Dim my_Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, my_Port)
        my_Listener.Start()
        Console.WriteLine("Web site stand-in: http_proxy=http://127.0.0.1:" & my_Port)
        Serve(my_Listener, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "site"))
    End Sub

    ' Answers one request a connection until the listener is stopped
    Public Sub Serve(my_Listener As Net.Sockets.TcpListener, my_Site As String)
        Do
            Dim my_Client As Net.Sockets.TcpClient
            Try
                my_Client = my_Listener.AcceptTcpClient()
            Catch ex As Exception
                Exit Sub
            End Try
            Try
                Answer(my_Client.GetStream(), my_Site)
            Catch ex As Exception
                Console.WriteLine("ERROR " & ex.Message)
            End Try
            my_Client.Close()
        Loop
    End Sub

    Private Sub Answer(my_Stream As IO.Stream, my_Site As String)
        Dim my_Reader As New IO.StreamReader(my_Stream)
        Dim my_Request As String = my_Reader.ReadLine()
        Do While my_Reader.ReadLine() <> ""
        Loop
        Console.WriteLine(my_Request)

        ' Proxy form (http://host/path) or origin form (/path)
        Dim my_Path As String = New Uri(New Uri("http://127.0.0.1/"), my_Request.Split(" "c)(1)).AbsolutePath
        Dim my_File As String = IO.Path.Combine(my_Site, my_Path.TrimStart("/"c))
        Dim my_Status As String = "200 OK"
        Dim my_Body As Byte() = New Byte() {}
        If my_Path.EndsWith("/donate_check.php") Then
            my_Body = Text.Encoding.ASCII.GetBytes("N")
        ElseIf my_Path.EndsWith("/collect") Then
        ElseIf IO.File.Exists(my_File) Then
            my_Body = IO.File.ReadAllBytes(my_File)
        Else
            my_Status = "404 Not Found"
        End If

        Dim my_Head As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.0 " & my_Status & vbCrLf & "Content-Length: " & my_Body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        my_Stream.Write(my_Head, 0, my_Head.Length)
        my_Stream.Write(my_Body, 0, my_Body.Length)
    End Sub

End Module
