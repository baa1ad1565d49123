Namespace ComTCP
Public Class ClsClientTCP

    ''' <summary>
    ''' Code of the next event to raise, written by the socket callbacks and read by the timer tick
    ''' on the interface thread. 0 means nothing is pending.
    ''' </summary>
    Private IntNuméroEvenement As Integer = 0
    ''' <summary>
    ''' Windows Forms timer, so the connection, timeout and error events are raised on the
    ''' interface thread, as the server class does.
    ''' </summary>
    Private WithEvents HorlogeC As New System.Windows.Forms.Timer

    '########## Variables TCP-IP ##########
    Dim SocketClient As Socket
    Dim EpServeur As IPEndPoint
    Dim IntPortLocal As Integer = 0
    Dim IntId As Integer
    Dim DateConnexion As Date

    ''' <summary>
    ''' Set True only by ConnexionCallback after EndConnect succeeds. SendBin refuses to send until
    ''' then.
    ''' </summary>
    Dim BolConnected As Boolean = False
    ''' <summary>
    ''' Marks a close started here, by disconnect, timeout or server close, so callbacks that fail
    ''' on the closed socket exit without reporting an error.
    ''' </summary>
    Dim FermetureEnCours As Boolean = False

    Public Msg As String
    Dim TabBytBufferReception() As Byte
    Dim TabBytBufferDonnéesReception() As Byte
    ''' <summary>
    ''' Holds the last error until the next tick raises Erreur with it.
    ''' </summary>
    Dim ExMémoireException As New Exception

    ''' <param name="Id">Numéro du client</param>
    ''' <param name="DureeAnalyse_ms">Période de l'horloge des événements</param>
    ''' <param name="DureeEcriture_ms">Délai d'attente de la connexion, multiplié par 50</param>
    Sub New(Id As Integer, DureeAnalyse_ms As Integer, DureeEcriture_ms As Integer)
        IntId = Id
        HorlogeC.Interval = DureeAnalyse_ms
        DelaiConnexion_ms = DureeEcriture_ms * 50
        ' The bound 1024 gives 1025 bytes, so each receive delivers at most 1025 bytes and a
        ' longer message arrives over several DonnéesReçu events.
        ReDim TabBytBufferReception(1024)
    End Sub

    ''' <summary>
    ''' Connection timeout in milliseconds, set from the constructor. For example, DureeEcriture_ms
    ''' = 100 gives 5000 ms.
    ''' </summary>
    Dim DelaiConnexion_ms As Integer

    Public ReadOnly Property Connected As Boolean
        Get
            Return BolConnected
        End Get
    End Property

    ''' <summary>
    ''' Connexion asynchrone au serveur. Le résultat arrive par ConnectéAuServeur, Erreur ou
    ''' TimeoutConnexionAuServeur, levés sur le thread de l'interface.
    ''' </summary>
    Public Sub SubconnexionAuServeur(IpAddr As String, IntPortServeur As Integer, IntPortLocal As Integer)
        Try
            FermetureEnCours = False
            IntNuméroEvenement = 0
            ' An unparsable address throws here. The Catch stores the error and starts the timer,
            ' so Erreur is still raised on the interface thread.
            EpServeur = New IPEndPoint(IPAddress.Parse(IpAddr), IntPortServeur)
            SocketClient = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            ' A local port of 0 skips Bind and lets the system choose one. The port actually used
            ' is read back in ConnexionCallback.
            If IntPortLocal <> 0 Then SocketClient.Bind(New IPEndPoint(IPAddress.Any, IntPortLocal))
            Msg = "Connecting to " & IpAddr & ":" & IntPortServeur
            DateConnexion = Now
            HorlogeC.Enabled = True
            SocketClient.BeginConnect(EpServeur, New AsyncCallback(AddressOf ConnexionCallback), SocketClient)
        Catch ex As Exception
            MémoriserErreur(ex)
            HorlogeC.Enabled = True
        End Try
    End Sub

    Public Sub SubDeconnexionDuServeur()
        Try
            FermetureEnCours = True
            ' Shutdown is called only on a connected socket. Close runs whenever a socket exists.
            If (SocketClient IsNot Nothing) AndAlso (SocketClient.Connected) Then
                SocketClient.Shutdown(SocketShutdown.Both)
            End If
            If SocketClient IsNot Nothing Then SocketClient.Close()
            If BolConnected Then Msg = "Disconnected from server"
            BolConnected = False
            HorlogeC.Enabled = False
            ' A pending event is dropped so nothing fires after the disconnect.
            IntNuméroEvenement = 0
        Catch ex As Exception
            Msg = "ERROR: " & ex.Message
            BolConnected = False
        End Try
    End Sub

    ''' <summary>
    ''' Envoi binaire. Envoie un TABLEAU DE BYTES quelconque.
    ''' </summary>
    Public Sub SendBin(DonnéesBrutes() As Byte)
        Try
            ' BolConnected turns True on the socket thread, possibly before ConnectéAuServeur has
            ' been raised by the timer.
            If (SocketClient IsNot Nothing) AndAlso BolConnected Then
                SocketClient.BeginSend(DonnéesBrutes, 0, DonnéesBrutes.Length, SocketFlags.None, New AsyncCallback(AddressOf EnvoiDonnéesCallback), SocketClient)
            Else
                Msg = "Send failed: not connected"
            End If
        Catch ex As Exception
            MémoriserErreur(ex)
        End Try
    End Sub

    Private Sub ConnexionCallback(ByVal asyncResult As IAsyncResult)
        Dim Client As Socket = asyncResult.AsyncState
        Try
            Client.EndConnect(asyncResult)
            ' A disconnect or timeout during connecting wins: no connection or error is reported.
            If FermetureEnCours Then Exit Sub
            IntPortLocal = CType(Client.LocalEndPoint, IPEndPoint).Port
            BolConnected = True
            Msg = "Connected to " & EpServeur.Address.ToString & ":" & EpServeur.Port & " from local port " & IntPortLocal
            IntNuméroEvenement = EnumEvenement.connexionServeur
            ' Starts the receive chain. Each ReceptionMessageCallback re-arms the next receive
            ' until zero bytes or an error.
            Client.BeginReceive(TabBytBufferReception, 0, TabBytBufferReception.Length, SocketFlags.None,
                                New AsyncCallback(AddressOf ReceptionMessageCallback), Client)
        Catch ex As Exception
            If FermetureEnCours Then Exit Sub
            MémoriserErreur(ex)
        End Try
    End Sub

    'Réception de message :
    Private Sub ReceptionMessageCallback(ByVal asyncResult As IAsyncResult)
        Try
            If FermetureEnCours Then Exit Sub
            Dim Client As Socket = asyncResult.AsyncState
            Dim bytesRead As Integer = Client.EndReceive(asyncResult)
            If bytesRead > 0 Then
                ' A new array of exactly bytesRead bytes is made for each message, e.g. 12 bytes
                ' gives indices 0..11. Handlers can therefore keep it while the receive buffer is
                ' reused.
                ReDim TabBytBufferDonnéesReception(bytesRead - 1)
                Array.Copy(TabBytBufferReception, TabBytBufferDonnéesReception, bytesRead)
                ' Raised on the socket thread: handlers that touch controls must marshal.
                RaiseEvent DonnéesReçu(EpServeur, TabBytBufferDonnéesReception)
                Client.BeginReceive(TabBytBufferReception, 0, TabBytBufferReception.Length, SocketFlags.None,
                                    New AsyncCallback(AddressOf ReceptionMessageCallback), Client)
            Else
                'Le serveur a fermé la connexion.
                FermetureEnCours = True
                ' The flag set just above makes the pending callbacks exit silently. No event is
                ' raised for this close, and Connected simply turns False.
                Client.Close()
                BolConnected = False
                Msg = "Server closed the connection"
            End If
        Catch ex As Exception
            ' Errors caused by a deliberate close are swallowed. Any other error marks the client
            ' disconnected before it is reported.
            If FermetureEnCours Then Exit Sub
            BolConnected = False
            MémoriserErreur(ex)
        End Try
    End Sub

    Private Sub EnvoiDonnéesCallback(ByVal asyncResult As IAsyncResult)
        Try
            Dim Client As Socket = asyncResult.AsyncState
            Client.EndSend(asyncResult)
        Catch ex As Exception
            If FermetureEnCours Then Exit Sub
            MémoriserErreur(ex)
        End Try
    End Sub

    ''' <summary>Garde l'erreur pour l'horloge, qui lève Erreur sur le thread de l'interface</summary>
    Private Sub MémoriserErreur(ex As Exception)
        Msg = "ERROR: " & ex.Message
        ExMémoireException = ex
        ' Only one event code is pending at a time, so this overwrites a connection code not yet
        ' handled by the tick.
        IntNuméroEvenement = EnumEvenement.Erreur
    End Sub

    'Delegates
    Public Delegate Sub DonnéesReçuEventHandler(InfosServeur As Net.IPEndPoint, BufferReception As Byte())
    Public Event DonnéesReçu As DonnéesReçuEventHandler
    Public Delegate Sub ConnectéAuServeurEventHandler(InfosServeur As Net.IPEndPoint, PortLocal As Integer)
    Public Event ConnectéAuServeur As ConnectéAuServeurEventHandler
    Public Delegate Sub TimeoutConnexionAuServeurEventHandler()
    Public Event TimeoutConnexionAuServeur As TimeoutConnexionAuServeurEventHandler
    Public Delegate Sub ErreurEventHandler(Erreur As Exception, EmplacementErreur As String)
    Public Event Erreur As ErreurEventHandler

    Private Enum EnumEvenement
        connexionServeur = 2
        Erreur = 10
    End Enum

    Private Sub HorlogeC_Tick(sender As Object, e As EventArgs) Handles HorlogeC.Tick
        ' The code is read and cleared before raising, so each stored event fires once.
        Dim Code As Integer = IntNuméroEvenement
        IntNuméroEvenement = 0
        Select Case Code
            Case EnumEvenement.connexionServeur
                RaiseEvent ConnectéAuServeur(EpServeur, IntPortLocal)
            Case EnumEvenement.Erreur
                ' After an error the timer keeps running only while connected. A failed connection
                ' stops it.
                HorlogeC.Enabled = BolConnected
                Dim Ex As Exception = ExMémoireException
                ExMémoireException = Nothing
                ' The location is the failing method from TargetSite, or the class name when none
                ' is recorded.
                RaiseEvent Erreur(Ex, If(Ex.TargetSite Is Nothing, "ClsClientTCP", Ex.TargetSite.ToString))
            Case Else
                ' Connexion sans réponse dans le délai : abandon et TimeoutConnexionAuServeur.
                If Not BolConnected AndAlso Not FermetureEnCours AndAlso (Now - DateConnexion).TotalMilliseconds > DelaiConnexion_ms Then
                    HorlogeC.Enabled = False
                    FermetureEnCours = True
                    ' Closing the socket makes the pending BeginConnect complete with an error
                    ' that ConnexionCallback ignores because FermetureEnCours is set.
                    If SocketClient IsNot Nothing Then SocketClient.Close()
                    Msg = "Connection timeout"
                    RaiseEvent TimeoutConnexionAuServeur()
                End If
        End Select
    End Sub
End Class
End Namespace
