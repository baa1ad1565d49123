' Stand-in for the devices and servers the program talks to (not a real device): it plays them on
' this machine, each answer computed from the request and a small state. Start it in the test
' network namespace (see tests/run) or on loopback: mono stubs/bin/Debug/net48/Stubs.exe
Module Program
    Sub Main()
        Terminal.Start()
        Fins.Start()
        Eip.Start()
        Modbus.Start()
        NetBios.Start()
        MsgService.Start()
        Http.Start()
        Console.WriteLine("Stand-in ready")
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>Runs a loop on a background thread; an exception ends only that loop.</summary>
    Sub Background(Boucle As ThreadStart)
        Dim T As New Thread(Sub()
                                Try
                                    Boucle()
                                Catch ex As Exception
                                    Console.WriteLine(ex.Message)
                                End Try
                            End Sub)
        T.IsBackground = True
        T.Start()
    End Sub

    ''' <summary>Accepts TCP clients on Port, each served by Servir on its own thread.</summary>
    Sub ServeurTcp(Port As Integer, Servir As Action(Of TcpClient))
        Dim Ecoute As New TcpListener(IPAddress.Any, Port)
        Ecoute.Start()
        Background(Sub()
                       Do
                           Dim Client As TcpClient = Ecoute.AcceptTcpClient()
                           Background(Sub()
                                          Using Client
                                              Servir(Client)
                                          End Using
                                      End Sub)
                       Loop
                   End Sub)
    End Sub

    ''' <summary>Answers each UDP datagram on Port with Repondre(request), when it returns bytes.</summary>
    Sub ServeurUdp(Port As Integer, Repondre As Func(Of Byte(), IPEndPoint, Byte()))
        Dim Udp As New UdpClient(New IPEndPoint(IPAddress.Any, Port))
        Udp.EnableBroadcast = True
        Background(Sub()
                       Do
                           Dim Distant As New IPEndPoint(IPAddress.Any, 0)
                           Dim Requete As Byte() = Udp.Receive(Distant)
                           Dim Reponse As Byte() = Repondre(Requete, Distant)
                           If Reponse IsNot Nothing Then Udp.Send(Reponse, Reponse.Length, Distant)
                       Loop
                   End Sub)
    End Sub

    ''' <summary>Reads exactly N bytes from Flux; Nothing when the peer closes first.</summary>
    Function Lire(Flux As NetworkStream, N As Integer) As Byte()
        Dim Tampon(N - 1) As Byte, Lu As Integer
        Do While Lu < N
            Dim K As Integer = Flux.Read(Tampon, Lu, N - Lu)
            If K = 0 Then Return Nothing
            Lu += K
        Loop
        Return Tampon
    End Function

    ''' <summary>This machine's address on the way to Distant, the one its replies come from.</summary>
    Function AdresseLocale(Distant As IPEndPoint) As IPAddress
        Using S As New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
            S.Connect(Distant)
            Return CType(S.LocalEndPoint, IPEndPoint).Address
        End Using
    End Function
End Module
