' Stand-in for the program's web site (not the real site): on HTTP 8080 it serves version.txt (the
' latest version, "1.0.0.0" until a POST to version.txt replaces it), setup.msi (bytes made from that
' version) and tutorial.html; any other path gets 404.
Module Http
    Dim Version As String = "1.0.0.0"

    Sub Start()
        Dim Ecoute As New HttpListener()
        Ecoute.Prefixes.Add("http://*:8080/")
        Ecoute.Start()
        Background(Sub()
                       Do
                           Dim Contexte = Ecoute.GetContext()
                           Try
                               Servir(Contexte)
                           Catch ex As Exception
                               Console.WriteLine("Http: " & ex.Message)
                           End Try
                       Loop
                   End Sub)
    End Sub

    ''' <summary>The setup file: 64 KiB whose bytes follow from the version text.</summary>
    Function Setup() As Byte()
        Dim Octets(65535) As Byte
        Call New Random(Version.GetHashCode()).NextBytes(Octets)
        Return Octets
    End Function

    Sub Servir(Contexte As HttpListenerContext)
        Dim Reponse = Contexte.Response
        Dim Corps As Byte() = Nothing
        Select Case Contexte.Request.Url.AbsolutePath
            Case "/version.txt"
                If Contexte.Request.HttpMethod = "POST" Then
                    Version = New IO.StreamReader(Contexte.Request.InputStream).ReadToEnd().Trim()
                End If
                Corps = Encoding.ASCII.GetBytes(Version)
                Reponse.ContentType = "text/plain"
            Case "/setup.msi"
                Corps = Setup()
                Reponse.ContentType = "application/octet-stream"
            Case "/tutorial.html"
                Corps = Encoding.UTF8.GetBytes("<html><body><h1>Tutorial</h1><p>Version " & Version & "</p></body></html>")
                Reponse.ContentType = "text/html"
            Case Else
                Reponse.StatusCode = 404
                Corps = Encoding.ASCII.GetBytes("Not found")
        End Select
        Reponse.ContentLength64 = Corps.Length
        Reponse.OutputStream.Write(Corps, 0, Corps.Length)
        Reponse.Close()
    End Sub
End Module
