' Runs a TCP server that accepts one client at a time on a given IPv4 address and port, receives
' its bytes, and sends text or raw bytes back. SubDemarrerServeur binds the socket and starts an
' asynchronous accept. The accept callback starts a receive loop, and each receive callback either
' starts the next read or, when the client leaves, starts accepting again. Socket callbacks run
' off the UI thread, so they only store a code in IntNuméroEvenement. A Windows Forms timer
' ticking every 500 ms then raises ClientConnecté, ClientDéconnecté and Erreur from that code,
' while DonnéesReçues is raised directly from the receive callback. SubArreterServeur closes the
' client and the listener and stops the timer.
Imports System.Net
Imports System.Net.Sockets

Namespace ComTCP
Public Class ClsServeurTCP

    ''' <summary>
    ''' Pending event code, written by the socket callbacks and read and reset to 0 by
    ''' HorlogeS_Tick; 0 means nothing is waiting, and the other values come from EnumEvenement.
    ''' </summary>
    Private IntNuméroEvenement As Integer = 0
    ''' <summary>
    ''' Because this is a Windows Forms timer, its Tick runs on the thread that pumps the form's
    ''' messages, which is where the deferred events are raised.
    ''' </summary>
    Private WithEvents HorlogeS As New System.Windows.Forms.Timer


    '########## Variables TCP-IP ##########
    Dim SocketServeur As Socket
    Dim SocketClient As Socket
    Dim EpClient As IPEndPoint
    ''' <summary>
    ''' Client name passed to ClientConnecté; it is set to the remote address on accept and put back
    ''' to "No Client" by SubDéconnecterClient.
    ''' </summary>
    Dim StrNomClient As String = "No Client"
    Dim IntPortEcoute As Integer = 0

    Dim BolServeurEnRoute As Boolean = False
    Dim BolClientConnected As Boolean = False
    ''' <summary>
    ''' Set just before this side shuts the client socket, so the receive callback that completes on
    ''' that close returns at once instead of treating it as a client departure and starting a new
    ''' accept; it is cleared again when a new client is accepted.
    ''' </summary>
    Dim FermetureSocketClientEnCours As Boolean = False

    Public Msg As String
    Dim TabBytBufferReception() As Byte
    ''' <summary>
    ''' Exactly sized copy of one read; for example, 10 bytes received gives a 10-element array
    ''' passed to DonnéesReçues.
    ''' </summary>
    Dim TabBytBufferDonnéesReception() As Byte
    Dim TabBytBufferEnvoi() As Byte
    ''' <summary>
    ''' Holds the exception from a callback error until the next tick raises it through Erreur.
    ''' </summary>
    Dim ExMémoireException As New Exception

    Public ReceivedBytes() As Byte

    Public IdxRcvArray As Integer

    Sub New()
        IntPortEcoute = 0
        ' ReDim takes the upper bound, so this makes 101 bytes; the accept callback resizes the
        ' buffer before any read.
        ReDim TabBytBufferReception(100)
    End Sub

    Public ReadOnly Property ClientConnected As IPEndPoint
        Get
            Return EpClient
        End Get
    End Property
    Public ReadOnly Property Message As String
        Get
            Return Msg
        End Get
    End Property
    ''' <summary>
    ''' Returns the Boolean running flag converted to its String form, "True" or "False"; Connected
    ''' works the same way.
    ''' </summary>
    Public ReadOnly Property Listening As String
        Get
            Return BolServeurEnRoute
        End Get
    End Property
    Public ReadOnly Property Connected As String
        Get
            Return BolClientConnected
        End Get
    End Property

    Public ReadOnly Property RecBytes As Byte()
        Get
            Return ReceivedBytes
        End Get
    End Property

    ''' <summary>
    ''' The parameter shadows the field of the same name, so the field keeps its value here. Port 0
    ''' is refused with "Port ERROR" and a result of False. Otherwise the result is the running
    ''' flag, which is True only when parsing, binding, listening and the first BeginAccept all
    ''' succeed.
    ''' </summary>
    Public Function SubDemarrerServeur(IpAddr As String, IntPortEcoute As Integer) As Boolean

        If IntPortEcoute <> 0 Then
            'Réinitialise la variable de réception des données
            ReDim TabBytBufferReception(100)
            'Start Listening to client
            'Initialize socket.
            Try
                SocketServeur = New Socket(AddressFamily.InterNetwork, _
                                            SocketType.Stream, _
                                            ProtocolType.Tcp)
                ' Listen(1) keeps a backlog of one pending connection, and only one BeginAccept is
                ' outstanding at a time, so a second client is not served until the first leaves.
                With SocketServeur
                    'Host client.
                    .Bind(New IPEndPoint(System.Net.IPAddress.Parse(IpAddr), IntPortEcoute))
                    'Init connection with client.
                    .Listen(1)
                    'Callback when client try connect to server.
                    .BeginAccept(New AsyncCallback(AddressOf connexionClientsCallback), SocketServeur)
                End With
                BolServeurEnRoute = True
                Msg = "Listening to " & IntPortEcoute.ToString
                ' The timer starts only after a successful start, so deferred events are raised
                ' only while the server runs.
                HorlogeS.Interval = 500
                HorlogeS.Enabled = True
            Catch ex As Exception
                Msg = "ERROR: " & ex.Message
                RaiseEvent Erreur(ex, ex.TargetSite.ToString)
                ' The error has already been raised synchronously. The stored exception is cleared
                ' only when no callback error is waiting for the tick, so a pending one still
                ' reaches Erreur.
                If IntNuméroEvenement <> EnumEvenement.Erreur Then ExMémoireException = Nothing
                BolServeurEnRoute = False
                If SocketServeur IsNot Nothing Then SocketServeur.Close()
            End Try
            Return BolServeurEnRoute
        Else
            Msg = "Port ERROR"
            Return False
        End If
    End Function
#Region "ENVOI D4UN MESSAGE AU CLIENT"
    ''' <summary>
    ''' Envoie un message (chaine de caractère sous forme d'octet) au client (le client doit comprendre le sens du message)
    ''' </summary>
    ''' <param name="TexteaEnvoyer">Texte à envoyer (se calcule automatiquement via la longueur de chaine du texte)</param>
    ''' <remarks></remarks>
    Public Sub SendTxt(TexteaEnvoyer As String)
        Try
            If (SocketClient IsNot Nothing) AndAlso (SocketClient.Connected) Then
                'Create block byte to send.
                TabBytBufferEnvoi = Text.Encoding.ASCII.GetBytes(TexteaEnvoyer)
                'Send block byte.
                SocketClient.BeginSend(TabBytBufferEnvoi, 0, TabBytBufferEnvoi.Length, SocketFlags.None, New AsyncCallback(AddressOf EnvoiDonnéesCallback), SocketClient)
            Else
                ' With no client connected, nothing is sent and no event is raised; only Msg
                ' records the failure.
                Msg = "Send failed: Client disconnected"
            End If
        Catch ex As Exception
            Msg = "ERROR: " & ex.Message
            RaiseEvent Erreur(ex, ex.TargetSite.ToString)
            If IntNuméroEvenement <> EnumEvenement.Erreur Then ExMémoireException = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Envoi binaire. Envoie un TABLEAU DE BYTES quelquconque.
    ''' </summary>
    ''' <param name="DonnéesBrutes"></param>
    ''' <remarks></remarks>
    Public Sub SendBin(DonnéesBrutes() As Byte)
        Try
            If (SocketClient IsNot Nothing) AndAlso (SocketClient.Connected) Then
                'Create block byte to send.
                TabBytBufferEnvoi = DonnéesBrutes
                'Send block byte.
                SocketClient.BeginSend(TabBytBufferEnvoi, 0, TabBytBufferEnvoi.Length, SocketFlags.None, New AsyncCallback(AddressOf EnvoiDonnéesCallback), SocketClient)
            Else
                Msg = "Send failed: Client disconnected"
            End If
        Catch ex As Exception
            Msg = "ERROR: " & ex.Message
            RaiseEvent Erreur(ex, ex.TargetSite.ToString)
            If IntNuméroEvenement <> EnumEvenement.Erreur Then ExMémoireException = Nothing
        End Try
    End Sub

#End Region
    Public Sub SubDéconnecterClient()
        Try
            If (SocketClient IsNot Nothing) AndAlso (SocketClient.Connected) Then
                ' This must be set before Shutdown, because closing the socket completes the
                ' pending receive, and that callback checks this flag.
                FermetureSocketClientEnCours = True
                SocketClient.Shutdown(SocketShutdown.Both)
                SocketClient.Close()
                Msg = "Disconnecting Client"
                EpClient = Nothing
                BolClientConnected = False
                StrNomClient = "No Client"
            End If
        Catch ex As Exception
            Msg = "ERROR: " & ex.Message
            RaiseEvent Erreur(ex, ex.TargetSite.ToString)
            If IntNuméroEvenement <> EnumEvenement.Erreur Then ExMémoireException = Nothing
        End Try
    End Sub
    Public Sub SubArreterServeur()
        Try
            ' The flag is cleared first so that the accept and receive callbacks completing on the
            ' closes below see the server as stopped and do not start a new accept.
            BolServeurEnRoute = False
            If (SocketClient IsNot Nothing) AndAlso (SocketClient.Connected) Then
                SubDéconnecterClient()
            End If
            If SocketServeur IsNot Nothing Then
                If Not SocketServeur.Handle.ToInt32 = -1 Then SocketServeur.Close()
            End If
            BolServeurEnRoute = False
            BolClientConnected = False
            Msg = "Server Stopped"
            ' With the timer stopped, any code still stored in IntNuméroEvenement is never raised.
            HorlogeS.Enabled = False
        Catch ex As Exception
            Msg = "ERROR: " & ex.Message
            RaiseEvent Erreur(ex, ex.TargetSite.ToString)
            If IntNuméroEvenement <> EnumEvenement.Erreur Then ExMémoireException = Nothing
        End Try
    End Sub

    'Réception d'une requète de connexion :
    Private Sub connexionClientsCallback(ByVal asyncResult As IAsyncResult)
        Try
            Dim Socket As Socket = asyncResult.AsyncState

            ' The client is taken only while the listener still runs; after a stop, the completing
            ' accept is ignored.
            If Not Socket.Handle.ToInt32 = -1 And BolServeurEnRoute Then
                'obtient le socket de canal de communication.
                SocketClient = Socket.EndAccept(asyncResult)
                'Dimensionne le byte buffer.
                ReDim TabBytBufferReception(1024)
                FermetureSocketClientEnCours = False
                'Debut des réceptions.
                SocketClient.BeginReceive(TabBytBufferReception, 0, 1024, SocketFlags.None, _
                                            New AsyncCallback(AddressOf ReceptionMessageCallback), SocketClient)

                'réccupération des infos du client.
                EpClient = CType(SocketClient.RemoteEndPoint, IPEndPoint)
                BolClientConnected = True
                Msg = "Client " + EpClient.Address.ToString + " connected to " & EpClient.Port
                StrNomClient = EpClient.Address.ToString
                ' ClientConnecté is raised on the next tick.
                IntNuméroEvenement = EnumEvenement.connexionClient
            End If
        Catch ex As SocketException
            Msg = "ERROR: " & ex.Message
            ExMémoireException = ex
            IntNuméroEvenement = EnumEvenement.Erreur
        End Try
    End Sub
    'Réception de message :
    Private Sub ReceptionMessageCallback(ByVal asyncResult As IAsyncResult)
        Try

            ' Returns without calling EndReceive or reading again, which ends the receive loop for
            ' a socket this side closed.
            If FermetureSocketClientEnCours = True Then Exit Sub


            Dim Client As Socket = asyncResult.AsyncState
            'obtient le nombre exact de bytes reçus

            Dim bytesRead As Integer = Client.EndReceive(asyncResult)
            If bytesRead > 0 Then
                ReDim TabBytBufferDonnéesReception(bytesRead - 1)
                Array.Copy(TabBytBufferReception, TabBytBufferDonnéesReception, bytesRead) 'copie les données de TabBytBufferReception dans TabBytBufferDonnéesReception.

                ' Raised on the socket callback thread rather than by the timer, so handlers run
                ' on that thread.
                RaiseEvent DonnéesReçues(EpClient, TabBytBufferDonnéesReception)


                ' Zeroes the shared buffer before reusing it for the next read; the event has
                ' already received its own copy.
                Array.Clear(TabBytBufferReception, 0, TabBytBufferReception.Length)
                'continue la lecture
                SocketClient.BeginReceive(TabBytBufferReception, 0, TabBytBufferReception.Length, SocketFlags.None, _
                                       New AsyncCallback(AddressOf ReceptionMessageCallback), SocketClient)

            End If

            'Le client a fermé la connexion.
            'Commence à attendre de nouveaux clients à la connexion.
            If (bytesRead = 0) And (BolServeurEnRoute = True) AndAlso (FermetureSocketClientEnCours = False) Then
                Client.Close()


                IntNuméroEvenement = EnumEvenement.DeconnexionClient
                SocketServeur.BeginAccept(New AsyncCallback(AddressOf connexionClientsCallback), SocketServeur)
            End If
        Catch ex As SocketException
            Msg = "ERROR: " & ex.Message
            ExMémoireException = ex
            IntNuméroEvenement = EnumEvenement.Erreur
            ' Connection reset by the client: close it and wait for a new client.
            If BolServeurEnRoute AndAlso Not FermetureSocketClientEnCours Then
                CType(asyncResult.AsyncState, Socket).Close()
                BolClientConnected = False
                SocketServeur.BeginAccept(New AsyncCallback(AddressOf connexionClientsCallback), SocketServeur)
            End If
        Catch ex As ObjectDisposedException    ' Stop closed the listening socket as the client left
        End Try
    End Sub
    'Envoi de données :
    ''' <summary>
    ''' Termine l'envoi binaire asynchrone du tableau TabBytBufferEnvoi
    ''' </summary>
    ''' <param name="asyncResult"></param>
    ''' <remarks></remarks>
    Private Sub EnvoiDonnéesCallback(ByVal asyncResult As IAsyncResult)
        Try
            Dim Client As Socket = asyncResult.AsyncState
            ' EndSend finishes the asynchronous send; the byte count it returns is not checked.
            Client.EndSend(asyncResult)
        Catch ex As SocketException
            Msg = "ERROR: " & ex.Message
            ExMémoireException = ex
            IntNuméroEvenement = EnumEvenement.Erreur
        End Try
    End Sub


    'Delegates
    Public Delegate Sub DonnéesReçuesEventHandler(InfosClient As Net.IPEndPoint, BufferReception As Byte())
    Public Event DonnéesReçues As DonnéesReçuesEventHandler
    Public Delegate Sub ClientConnectéEventHandler(InfosClient As Net.IPEndPoint, NomClient As String)
    Public Event ClientConnecté As ClientConnectéEventHandler
    Public Delegate Sub ClientDéconnectéEventHandler()
    Public Event ClientDéconnecté As ClientDéconnectéEventHandler
    Public Delegate Sub ErreurEventHandler(Erreur As Exception, EmplacementErreur As String)
    Public Event Erreur As ErreurEventHandler

    ''' <summary>
    ''' Codes written to IntNuméroEvenement. None of them is 0, which the tick uses to mean nothing
    ''' is pending.
    ''' </summary>
    Private Enum EnumEvenement
        connexionClient = 2
        DeconnexionClient = 5
        Erreur = 10
    End Enum

    Private Sub HorlogeS_Tick(sender As Object, e As EventArgs) Handles HorlogeS.Tick

        ' Taken and reset in one step, so a code written by a callback meanwhile waits for the
        ' next tick.
        Select Case Threading.Interlocked.Exchange(IntNuméroEvenement, 0)
            ' Only one code is kept at a time, so if callbacks write two codes between ticks, for
            ' example a connection and then an error, only the last one is raised.
            Case EnumEvenement.connexionClient
                RaiseEvent ClientConnecté(EpClient, StrNomClient)
            Case EnumEvenement.DeconnexionClient
                Msg = "Client disconnected"
                RaiseEvent ClientDéconnecté()
            Case EnumEvenement.Erreur
                ' The exception stored by the failing callback is raised here and then dropped.
                RaiseEvent Erreur(ExMémoireException, ExMémoireException.TargetSite.ToString)
                ExMémoireException = Nothing
        End Select
    End Sub
End Class
End Namespace
