' Stand-in terminal peer (not a real device): on TCP and UDP 8000 it sends back what it receives.
Module Terminal
    Sub Start()
        ServeurTcp(8000, Sub(Client)
                             Dim Flux = Client.GetStream()
                             Dim Tampon(4095) As Byte
                             Do
                                 Dim N As Integer = Flux.Read(Tampon, 0, Tampon.Length)
                                 If N = 0 Then Exit Do
                                 Flux.Write(Tampon, 0, N)
                             Loop
                         End Sub)
        ServeurUdp(8000, Function(Requete, Distant) Requete)
    End Sub
End Module
