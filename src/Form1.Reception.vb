Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Delegate Sub delegueAnalyse(ByVal data() As Byte)
    Private Delegate Sub DlgTCPDataReceiveCallback(ByVal InfosClient As System.Net.IPEndPoint, ByVal Rcv() As Byte)

    Private Sub Analyse_reception()
        ' An empty reply is ignored and leaves ReplyOk unchanged.
        If Recv.Length = 0 Then Exit Sub
        ReplyOk = True 'Reponse OK
        Reply = arByteToHex(Recv)
        ' Dispatch uses the selected tab's Name, so these strings must match the tab names.
        ' Replies on the Network tab get no analysis.
        Select Case TabC.SelectedTab.Name
            Case "Network"
            Case "CIP"
                AnalyseCIPrep()
            Case "MsgService"
                AnalyseMSrep()
            Case "FINS"
                ' The FINS flag is cleared before analysis, so a reply always ends the FINS
                ' exchange.
                SendingFINS = False
                AnalyseFINSrep()
            Case "Modbus"
                If SelectionServer.Checked Then           'Mode serveur
                    ModSlave(Recv)
                Else                                      ''Mode Client
                    ModMaster(Recv)
                End If
            Case "Terminal"
                AnalyseTerminalrep()
            Case "Booster"
                AnalyseBoosterRep()
        End Select
    End Sub

    ' ------------------------------ Etat des connexions et affichage -------------------------------   
    Private Sub TimStatus_Tick(sender As Object, e As EventArgs) Handles TimStatus.Tick
        Dim ReportM As String = String.Empty
        Dim NowConnected As Boolean
        If SelectionTCP.Checked Then
            If SelectionServer.Checked Then
                ReportM = ServeurTCP.Msg
                NowConnected = ServeurTCP.Listening
            Else
                ReportM = clientTCP.Msg
                ' Connected still holds the previous state here, so this fires only on the tick
                ' where the connection appears, and it stops the connection timeout.
                If Not Connected And clientTCP.Connected Then TimeOut.Enabled = False
                NowConnected = clientTCP.Connected
                ' While the client is disconnected, the EtherNet/IP session and SA1 are reset so a
                ' stale session is never reused.
                If Not NowConnected Then
                    EIPSession.Text = "00000000"
                    Vsid = 0
                    SA1.Text = "00"
                End If
            End If
            report(ReportM)
        ElseIf SelectionUDP.Checked Then                       ' Protocole UDP
            ' In UDP there is no link state: "connected" only means a UdpClient exists.
            NowConnected = Not IsNothing(ClientUDP)
        End If
        'Affichage conditionnel dans la fenêtre du sniffer 
        If NowConnected <> Connected Then
            Connected = NowConnected                           ' Le statut a changé
            If Connected Then
                BtStart.Text = "Stop"
                verrou(True)
            Else
                BtStart.Text = "Start"
                verrou(False)
            End If
            report(ReportM)
        End If
        'Affichage du mode On Line
        BarOnLine.Visible = Connected
        If Connected Then
            PanelStart.BackColor = Color.Gold
        Else
            PanelStart.BackColor = Color.FromArgb(64, 64, 64)
        End If
        If CheckBoxMonitor.Checked Then
            PanelCheckMonitor.BackColor = Color.Gold
        Else
            PanelCheckMonitor.BackColor = Color.FromArgb(64, 64, 64)
        End If

        ' Toggled on every tick, which makes the label blink.
        If Newversion Then LabNewVersion.Visible = Not LabNewVersion.Visible

        ' Each tick resets this colour, so the Silver set by the address handlers lasts at most
        ' one tick.
        LabPing.ForeColor = Color.DodgerBlue

    End Sub

    Private Sub Editeur_MouseDown(sender As Object, e As MouseEventArgs) Handles Editeur.MouseDown
        If e.Button = MouseButtons.Left Then SourisDown = True
    End Sub

    Private Sub Editeur_MouseMove(sender As Object, e As MouseEventArgs) Handles Editeur.MouseMove
        If SourisDown Then
            LabQteSelect.Visible = True
            LabQteSelect.Top = Editeur.Top + e.Y - 20
            LabQteSelect.Left = Editeur.Left + e.X + 40
            LabQteSelect.Text = Editeur.SelectionLength
        End If
    End Sub

    Private Sub Editeur_MouseUp(sender As Object, e As MouseEventArgs) Handles Editeur.MouseUp
        SourisDown = False
        LabQteSelect.Visible = False
    End Sub

    ''' <summary>
    ''' Changement des adresses ou des ports. Affichage du caractère d'incohérence
    ''' </summary>
    Private Sub BoxRemote_Click(sender As Object, e As EventArgs) Handles BoxRemoteIP.Click, BoxRemotePort.Click
        LabPing.ForeColor = Color.Silver
        If Connected Then
            ' Red shows that the edited address or port no longer matches the open connection
            ' until Start/Stop is pressed.
            PanelStart.BackColor = Color.Red
            BtStart.Focus()
        End If
    End Sub

    Private Sub BoxLocalPort_Click(sender As Object, e As EventArgs) Handles BoxLocalPort.Click
        If Connected Then
            PanelStart.BackColor = Color.Red
            BtStart.Focus()
        End If
    End Sub

    Private Sub BoxRemoteIP_Leave(sender As Object, e As EventArgs) Handles BoxRemoteIP.Leave
        Try
            BoxRemoteIP.Text = IPAddress.Parse(BoxRemoteIP.Text).ToString
            LabPing.ForeColor = Color.Silver
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>Lancé quand un message arrive</summary>
    Private Sub OnUDPreceive(ByVal asr As IAsyncResult)
        If Not IsNothing(ClientUDP) Then
            Try
                ' EndReceive also fills RemoteEP with the sender of the datagram.
                Dim Datagramme() As Byte = ClientUDP.EndReceive(asr, RemoteEP) ' Récupération des données
                BeginInvoke(New MethodInvoker(Sub() TimeOut.Enabled = False)) ' timers belong to the UI thread
                ReplyOk = True
                Receiving = False
                ' The analysis is posted to the UI thread, which puts this datagram in Recv there.
                BeginInvoke(New delegueAnalyse(Sub(d)
                                                   Recv = d
                                                   Analyse_reception()
                                               End Sub), Datagramme) ' appel de l'analyse de la reception
                ' The receive is re-armed only after the datagram has been taken.
                ClientUDP.BeginReceive(AddressOf OnUDPreceive, Nothing)
            Catch ex As SocketException When ex.SocketErrorCode = SocketError.ConnectionRefused Or ex.SocketErrorCode = SocketError.ConnectionReset
                ' An unreachable port reported for an earlier datagram: wait for the next one.
                ClientUDP.BeginReceive(AddressOf OnUDPreceive, Nothing)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>Données Reçues - Envoi d'un délégué pour accepter le BeginInvoke</summary>
    Private Sub TCPdataReceived(ByVal InfosClient As System.Net.IPEndPoint, ByVal Rcv() As System.Byte) Handles clientTCP.DonnéesReçu
        ' Socket events can arrive on a worker thread. Invoke re-runs this handler on the UI
        ' thread with the same arguments, and Return keeps the timers and the buffer code from
        ' also running on the calling thread.
        If Editeur.InvokeRequired Then
            Invoke(New DlgTCPDataReceiveCallback(AddressOf TCPdataReceived), New Object() {InfosClient, Rcv})
            Return
        Else
            TimeOut.Enabled = False
            ' Stopped here and re-enabled below, so the end-of-reception wait is counted from the
            ' latest chunk.
            TimRcv.Enabled = False
            probleme = False
            ' The first chunk of a reply starts a new Recv buffer. While Receiving stays True,
            ' later chunks are appended to it instead of replacing it.
            If Not Receiving Then
                Receiving = True
                ReDim Recv(Rcv.Count - 1)
                Array.Copy(Rcv, 0, Recv, 0, Rcv.Count)
                '  ReDim Preserve corrige::::   System.IndexOutOfRangeException - La valeur de l'index se trouve en dehors des limites du tableau
                TimRcv.Enabled = True 'décobtement pour attendre la fin de la réception
            Else
                ' For example, if Recv already holds 10 bytes and Rcv brings 4, Recv grows to 14
                ' and the new bytes are copied starting at index 10.
                Dim L As Integer = Recv.Count
                ReDim Preserve Recv(Recv.Count + Rcv.Count - 1)
                Array.Copy(Rcv, 0, Recv, L, Rcv.Count)
                ' Restarting TimRcv on every chunk pushes back the end-of-reception tick, so a
                ' reply split over several TCP reads is analysed as one.
                TimRcv.Enabled = True 'décobtement pour attendre la fin de la réception
            End If
        End If
    End Sub

    ''' <summary>TimeOut d'attente de réponse dépassé</summary>
    Private Sub TimeoutGeneral() Handles TimeOut.Tick, clientTCP.TimeoutConnexionAuServeur, clientTCP.Erreur
        TimeOut.Enabled = False
        probleme = True
        ' Timeouts on the Network tab are not logged. Elsewhere, the booster wait is also dropped
        ' so a late reply is not expected.
        If TabC.SelectedTab.Name <> "Network" Then
            Horodate()
            Editeur.AppendText("[!]: TimeOut" & vbCrLf)
            BoostWaitResponse = False
        End If
    End Sub

    ''' <summary>Connexion réussie au serveur TCP</summary>
    Private Sub ConnexionServeurTCP(ByVal infoClient As System.Net.IPEndPoint, ByVal localPort As System.Int32) Handles clientTCP.ConnectéAuServeur
        TimeOut.Enabled = False
        LabPing.ForeColor = Color.Silver
        ' Shows the local port that was actually used for the connection.
        BoxLocalPort.Text = localPort.ToString
    End Sub

    ''' <summary>Nouveau client connecté au serveur</summary>
    Private Sub NewClientConnected(ByVal AdresseIPClient As System.Net.IPEndPoint, ByVal NomClient As System.String) Handles ServeurTCP.ClientConnecté
        BoxRemoteIP.Text = NomClient
        BoxRemotePort.Text = AdresseIPClient.Port
        Connected = True
    End Sub

    ''' <summary>Client déconnecté</summary>
    Private Sub ClientDisconnected() Handles ServeurTCP.ClientDéconnecté
        BoxRemoteIP.Text = ""
        BoxRemotePort.Text = ""
        Connected = False
    End Sub

    ''' <summary>Données Reçues - Envoi d'un délégué pour accepter le BeginInvoke</summary>
    Private Sub ServerTCPReceiveData(ByVal InfosClient As System.Net.IPEndPoint, ByVal Rcv As Byte()) Handles ServeurTCP.DonnéesReçues
        If Editeur.InvokeRequired Then
            Invoke(New DlgTCPDataReceiveCallback(AddressOf ServerTCPReceiveData), New Object() {InfosClient, Rcv})
            Exit Sub
        Else
            TimeOut.Enabled = False
            TimRcv.Enabled = False
            probleme = False
            If Not Receiving Then
                Receiving = True
                ReDim Recv(Rcv.Length - 1)
                Array.Copy(Rcv, 0, Recv, 0, Rcv.Length)
                '  ReDim Preserve corrige::::   System.IndexOutOfRangeException - La valeur de l'index se trouve en dehors des limites du tableau
                TimRcv.Enabled = True 'décobtement pour attendre la fin de la réception
            Else
                ' Same append as the client path: 10 bytes held plus 4 received gives a 14-byte
                ' Recv, with the new bytes at index 10.
                Dim L As Integer = Recv.Length
                ReDim Preserve Recv(Recv.Length + Rcv.Length - 1)
                Array.Copy(Rcv, 0, Recv, L, Rcv.Length)
                TimRcv.Enabled = True 'décobtement pour attendre la fin de la réception
            End If
        End If
    End Sub

    ''' <summary> Erreur côté Serveur </summary>
    Private Sub Erreur(ByVal Erreur As System.Exception, ByVal EmplacementErreur As System.String) Handles ServeurTCP.Erreur
        report(EmplacementErreur & vbCrLf & "Error:    " & Erreur.Message)
        probleme = True
    End Sub

    ''' <summary>Adresse IP sub-net Net mark : 255.255.255.0</summary>
    Private Sub BoxIP_TextChanged(sender As Object, e As EventArgs) Handles BoxIP0.TextChanged, BoxIP1.TextChanged, BoxIP2.TextChanged
        ' Setting Text raises TextChanged again, and a second pass changes nothing. "1234" keeps
        ' "234", then "300" is capped to "255".
        BoxIP0.Text = Strings.Right(BoxIP0.Text, 3) 'Oblige le résultat à max 3 chiffre
        BoxIP1.Text = Strings.Right(BoxIP1.Text, 3) 'Oblige le résultat à max 3 chiffre
        BoxIP2.Text = Strings.Right(BoxIP2.Text, 3) 'Oblige le résultat à max 3 chiffre
        If Val(BoxIP0.Text) > 255 Then BoxIP0.Text = "255"
        If Val(BoxIP1.Text) > 255 Then BoxIP1.Text = "255"
        If Val(BoxIP2.Text) > 255 Then BoxIP2.Text = "255"
        ' For example, 192 / 168 / 1 gives SubNet "192.168.1".
        SubNet = BoxIP0.Text & "." & BoxIP1.Text & "." & BoxIP2.Text
    End Sub

    'Transfert sur le prochain champs IP
    Private Sub BoxIP0_KeyDown(sender As Object, e As KeyEventArgs) Handles BoxIP0.KeyDown
        ' The keypad decimal key is suppressed so the dot is not typed and focus moves to the next
        ' field.
        If e.KeyValue = Keys.Decimal Then
            e.SuppressKeyPress = True
            BoxIP1.Focus()
        End If
    End Sub
    Private Sub BoxIP1_KeyDown(sender As Object, e As KeyEventArgs) Handles BoxIP1.KeyDown
        If e.KeyValue = Keys.Decimal Then
            e.SuppressKeyPress = True
            BoxIP2.Focus()
        End If
    End Sub
    Private Sub BoxIP2_KeyDown(sender As Object, e As KeyEventArgs) Handles BoxIP2.KeyDown
        If e.KeyValue = Keys.Decimal Then
            e.SuppressKeyPress = True
            IPmin.Focus()
        End If
    End Sub

    Private Sub Ipmin_KeyDown(sender As Object, e As KeyEventArgs) Handles IPmin.KeyDown
        If e.KeyValue = Keys.Enter Then
            e.SuppressKeyPress = True
            IPmax.Focus()
        End If
    End Sub

    ''' <summary>Timeout paramétrable</summary>
    Private Sub BoxTimeout_TextChanged(sender As Object, e As EventArgs) Handles BoxTimeout.TextChanged
        Dim time As Integer = Val(BoxTimeout.Text)
        ' Val gives 0 for empty or non-numeric text, so both that, negative values and values above
        ' 9999 fall back to 500 ms. Writing "500" re-enters this handler once with a valid value.
        If time <= 0 Or time > 9999 Then
            BoxTimeout.Text = 500
        End If
        ' The interval is in milliseconds and comes from Val of the corrected text.
        TimeOut.Interval = Val(BoxTimeout.Text)
    End Sub
    ''' <summary>Choix de l'adresse sur le sous-réseau de l'ordinateur</summary>
    Private Sub OptionRemote_CheckedChanged(sender As Object, e As EventArgs) Handles OptionRemote.CheckedChanged, OptionLocal.CheckedChanged
        GroupBoxLastIP.Enabled = OptionRemote.Checked
        If OptionRemote.Checked Then
            ' An empty saved setting leaves the current box value in place.
            If My.Settings.BoxIP0 <> "" Then BoxIP0.Text = My.Settings.BoxIP0
            If My.Settings.BoxIP1 <> "" Then BoxIP1.Text = My.Settings.BoxIP1
            If My.Settings.BoxIP2 <> "" Then BoxIP2.Text = My.Settings.BoxIP2
        ElseIf ListInterface.Text <> "" Then 'retourne les 3 premiers chiffres de l'adresse de l'ordinateur
            Dim IP As IPAddress = IPAddress.Parse(ListInterface.Text)
            BoxIP0.Text = IP.GetAddressBytes()(0)
            BoxIP1.Text = IP.GetAddressBytes()(1)
            BoxIP2.Text = IP.GetAddressBytes()(2)
        End If
    End Sub

End Class
