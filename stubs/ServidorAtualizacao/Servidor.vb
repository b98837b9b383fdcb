' Stand-in for the maker's update server (www.updates.example), from which the player's Atualizar
' dialog downloads with My.Computer.Network.DownloadFile. Mono's WebClient sends its requests to the
' proxy named in http_proxy in proxy form (GET http://host/path HTTP/1.1); this program answers them
' with the file <pasta>/<host>/<path>, or 404 when there is none.
' Uso: mono ServidorAtualizacao.exe <pasta> <porta>   (porta 0: uma livre; a primeira linha
' escrita é o endereço para http_proxy)
Module Servidor

    Sub Main(args As String())
        Dim Pasta As String = Path.GetFullPath(args(0))
        Dim Escuta As New TcpListener(IPAddress.Loopback, CInt(args(1)))
        Escuta.Start()
        Console.WriteLine("http://127.0.0.1:" & CType(Escuta.LocalEndpoint, IPEndPoint).Port & "/")
        Do
            Using Cliente As TcpClient = Escuta.AcceptTcpClient(), Fluxo As NetworkStream = Cliente.GetStream()
                Try
                    Responder(Pasta, Fluxo)
                Catch ex As Exception
                    Console.Error.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Sub Responder(Pasta As String, Fluxo As NetworkStream)
        Dim Leitor As New StreamReader(Fluxo)
        Dim Partes() As String = Leitor.ReadLine().Split(" "c)
        While Leitor.ReadLine() <> ""
        End While
        Dim Arq As String = ""
        Dim Url As Uri = Nothing
        If Partes(0) = "GET" AndAlso Uri.TryCreate(Partes(1), UriKind.Absolute, Url) Then
            Arq = Path.Combine(Pasta, Url.Host, Uri.UnescapeDataString(Url.AbsolutePath).TrimStart("/"c))
        End If
        Dim Corpo() As Byte = Text.Encoding.ASCII.GetBytes("404")
        Dim Estado As String = "404 Not Found"
        If Arq.StartsWith(Pasta) AndAlso File.Exists(Arq) Then
            Corpo = File.ReadAllBytes(Arq)
            Estado = "200 OK"
        End If
        Console.WriteLine(Partes(0) & " " & Partes(1) & " " & Estado)
        Dim Cabecalho() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.1 " & Estado & vbCrLf &
            "Content-Length: " & Corpo.Length & vbCrLf & "Connection: close" & vbCrLf & "Proxy-Connection: close" & vbCrLf & vbCrLf)
        Fluxo.Write(Cabecalho, 0, Cabecalho.Length)
        Fluxo.Write(Corpo, 0, Corpo.Length)
    End Sub
End Module
