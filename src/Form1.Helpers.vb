Imports System.Text
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Net.NetworkInformation
Imports System.ComponentModel

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' ///////////////////////////////// Parameters //////////////////////////////////////////////
    ''' </summary>

    Private Sub SaveParameters()
        My.Settings.DelaiCycleMdb = CycleMdb.Text
        ' Only the tab being left (PreviousTab) is saved, and the cycle delay above is saved
        ' whatever the tab. On most tabs an empty IP or port box keeps the stored value, but the
        ' Network and CIP boxes are always written.
        Select Case PreviousTab
            Case "Network"
                My.Settings.RemoteIPAddressNetwork = BoxRemoteIP.Text
                My.Settings.IPmin = IPmin.Text
                My.Settings.IPmax = IPmax.Text
                If OptionRemote.Checked Then
                    My.Settings.BoxIP0 = BoxIP0.Text
                    My.Settings.BoxIP1 = BoxIP1.Text
                    My.Settings.BoxIP2 = BoxIP2.Text
                End If
            Case "CIP"
                My.Settings.RemoteIPAddressCIP = BoxRemoteIP.Text
                ' The CIP, FINS, Modbus and Booster lists must hold at least five items here, or
                ' Items(n) throws.
                My.Settings.CIP0 = CStr(ListCIP.Items(0))
                My.Settings.CIP1 = CStr(ListCIP.Items(1))
                My.Settings.CIP2 = CStr(ListCIP.Items(2))
                My.Settings.CIP3 = CStr(ListCIP.Items(3))
                My.Settings.CIP4 = CStr(ListCIP.Items(4))
                My.Settings.TagName0 = CStr(ListTagName.Items(0))
                My.Settings.TagName1 = CStr(ListTagName.Items(1))
                My.Settings.TagName2 = CStr(ListTagName.Items(2))
                My.Settings.TagName3 = CStr(ListTagName.Items(3))
                My.Settings.TagName4 = CStr(ListTagName.Items(4))
            Case "MsgService"
                If BoxRemoteIP.Text <> "" Then My.Settings.RemoteIPAddressMS = BoxRemoteIP.Text
                My.Settings.RemotePortMS = BoxRemotePort.Text
                My.Settings.ModeUDP_MS = SelectionUDP.Checked
            Case "FINS"
                If BoxRemoteIP.Text <> "" Then My.Settings.RemoteIPAddressFINS = BoxRemoteIP.Text
                My.Settings.ModeUDP_FINS = SelectionUDP.Checked
                My.Settings.Fins0 = CStr(ListFINS.Items(0))
                My.Settings.Fins1 = CStr(ListFINS.Items(1))
                My.Settings.Fins2 = CStr(ListFINS.Items(2))
                My.Settings.Fins3 = CStr(ListFINS.Items(3))
                My.Settings.Fins4 = CStr(ListFINS.Items(4))
            Case "Modbus"
                If BoxRemoteIP.Text <> "" Then My.Settings.RemoteIPAddressModbus = BoxRemoteIP.Text
                My.Settings.Modbus0 = CStr(ListModbus.Items(0))
                My.Settings.Modbus1 = CStr(ListModbus.Items(1))
                My.Settings.Modbus2 = CStr(ListModbus.Items(2))
                My.Settings.Modbus3 = CStr(ListModbus.Items(3))
                My.Settings.Modbus4 = CStr(ListModbus.Items(4))
                My.Settings.ModbusUnitID = UnitID.Text
                My.Settings.ModbusStartAddr = StartAddress.Text
                My.Settings.ModbusQty = Quantity.Text
            Case "Terminal"
                If BoxRemoteIP.Text <> "" Then My.Settings.RemoteIPAddressTerminal = BoxRemoteIP.Text
                If BoxRemotePort.Text <> "" Then My.Settings.RemotePortTerminal = BoxRemotePort.Text
                If BoxLocalPort.Text <> "" Then My.Settings.LocalPortTerminal = BoxLocalPort.Text
                My.Settings.ModeUDP_Term = SelectionUDP.Checked
                My.Settings.TerminalBin0 = ListRequeteBin(0)
                My.Settings.TerminalBin1 = ListRequeteBin(1)
                My.Settings.TerminalBin2 = ListRequeteBin(2)
                My.Settings.TerminalBin3 = ListRequeteBin(3)
                My.Settings.TerminalBin4 = ListRequeteBin(4)
                My.Settings.Terminal0 = ListRequeteAscii(0)
                My.Settings.Terminal1 = ListRequeteAscii(1)
                My.Settings.Terminal2 = ListRequeteAscii(2)
                My.Settings.Terminal3 = ListRequeteAscii(3)
                My.Settings.Terminal4 = ListRequeteAscii(4)
            Case "Booster"
                If BoxRemoteIP.Text <> "" Then My.Settings.RemoteIPAddressBooster = BoxRemoteIP.Text
                If BoxRemotePort.Text <> "" Then My.Settings.RemotePortBooster = BoxRemotePort.Text
                My.Settings.LocalPortBooster = BoxLocalPort.Text
                My.Settings.ModeUDP_Boost = SelectionUDP.Checked
                My.Settings.Boost0 = CStr(ListBooster.Items(0))
                My.Settings.Boost1 = CStr(ListBooster.Items(1))
                My.Settings.Boost2 = CStr(ListBooster.Items(2))
                My.Settings.Boost3 = CStr(ListBooster.Items(3))
                My.Settings.Boost4 = CStr(ListBooster.Items(4))
        End Select
        ' Changes are persisted only by this call.
        My.Settings.Save()
    End Sub

    Private Sub Get_DA1fromIP(ByVal ipaddr As String)
        DA1.Tag = IPAddress.Parse(ipaddr).GetAddressBytes(3).ToString
        Tip.SetToolTip(DA1, DA1.Tag)
        DA1.Text = ToHex(DA1.Tag, 2)

    End Sub
    Private Sub Get_SA1fromIP(ByVal ipaddr As String)
        SA1.Tag = IPAddress.Parse(ipaddr).GetAddressBytes(3).ToString
        Tip.SetToolTip(SA1, SA1.Tag)
        SA1.Text = ToHex(SA1.Tag, 2)
    End Sub

    '' ichecked uniquement si tabpage visible
    Private Sub TabC_Deselecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabC.Deselecting
        ' Leaving the tab is refused while a link is open or a browse runs, and the red colour
        ' points at the control that must be stopped first. Both checks run, so both can turn red.
        If Connected Then
            e.Cancel = True
            PanelStart.BackColor = Color.Red
        End If
        If Browsing Then
            e.Cancel = True
            BtStopBrowsing.BackColor = Color.Red
        End If

    End Sub
    Private Sub SelectionTCP_CheckedChanged(sender As Object, e As EventArgs) Handles SelectionTCP.CheckedChanged
        PaneauTCP.Visible = SelectionTCP.Checked
        Select Case TabC.SelectedTab.Name
            Case "FINS"
                ' The FINS TCP header is shown only in TCP mode.
                FINS_TCPHeader.Visible = SelectionTCP.Checked
            Case "Modbus"

        End Select
    End Sub

    Private Sub SelectionServer_CheckedChanged(sender As Object, e As EventArgs) Handles SelectionClient.CheckedChanged, SelectionServer.CheckedChanged
        Dim rb = DirectCast(sender, RadioButton)
        ' This handler is wired to both radio buttons, and CheckedChanged also fires on the one
        ' being unchecked. Leaving early here makes the body run once per switch.
        If Not rb.Checked Then Exit Sub

        Select Case TabC.SelectedTab.Name
            Case "Modbus"
                If SelectionServer.Checked Then
                    PanelSendEvery.Visible = False
                    CheckBoxMonitor.Visible = False
                    LabMonitor.Visible = False

                    OptionModbus.Visible = False
                    OptionModbus.Checked = False
                    GroupMdbSlave.Visible = True
                    DgReg.Visible = True
                    DgCoil.Visible = False
                    BtFill.Text = "Fill Registers"
                    RefreshGrid()
                    Bt_SendMbus.Enabled = False
                    ' Server mode listens on 502, the standard Modbus TCP port.
                    BoxLocalPort.Text = "502"
                    OptionMdbSendCycle.Checked = False

                    LabQty.Visible = False
                    Quantity.Visible = False
                    LabelFunction.Visible = False
                    PanelCoil.Visible = False
                    PanelReg.Visible = False

                    UnitID.Visible = False
                    LabelUnitID.Visible = False

                Else
                    PanelSendEvery.Visible = True
                    GroupMdbSlave.Visible = False
                    OptionModbus.Visible = True
                    LabMonitor.Visible = True
                    Bt_SendMbus.Enabled = True
                    LabQty.Visible = True
                    Quantity.Visible = True
                    LabelFunction.Visible = True
                    PanelCoil.Visible = False
                    PanelReg.Visible = True

                    UnitID.Visible = True
                    LabelUnitID.Visible = True
                End If
            Case "Terminal"
                If SelectionServer.Checked Or SelectionUDP.Checked Then
                    OptionAutoReply.Enabled = True
                Else
                    OptionAutoReply.Enabled = False
                End If
        End Select

        ' The layout is redone because the visible controls changed.
        Form1_ResizeEnd(sender, e)
    End Sub
    ''' <summary>
    ''' récupère les adresses IPv4 des interfaces Ethernet puis Wi-Fi et remplit la liste ListInterface
    ''' </summary>

    Private Sub GetNetworkCardInfo()
        Dim nics() As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces
        ListInterface.Items.Clear()
        ' filtre pour la connexion null modem ou cables externes
        For Each n1 In nics
            If n1.NetworkInterfaceType = NetworkInterfaceType.Ethernet Then
                For Each ip As UnicastIPAddressInformation In n1.GetIPProperties.UnicastAddresses
                    If ip.Address.AddressFamily = AddressFamily.InterNetwork Then
                        ListInterface.Items.Add(ip.Address.ToString)
                    End If
                Next
            End If
        Next

        For Each n2 In nics
            If n2.NetworkInterfaceType = NetworkInterfaceType.Wireless80211 Then
                For Each ip As UnicastIPAddressInformation In n2.GetIPProperties.UnicastAddresses
                    If ip.Address.AddressFamily = AddressFamily.InterNetwork Then
                        ListInterface.Items.Add(ip.Address.ToString)
                    End If
                Next
            End If
        Next

        'affecte à ListInterface le 1er élément de la liste
        If ListInterface.Items.Count > 0 Then ListInterface.Text = CStr(ListInterface.Items(0))

    End Sub
    Private Sub LabRefresh_Click(sender As Object, e As EventArgs) Handles LabRefresh.Click
        GetNetworkCardInfo()
    End Sub

    ''' ///////////////////////////////// convert trames //////////////////////////////////////////////
    ''' <summary>
    ''' ' transforme une chaine hex en Byte()
    ''' </summary>
    Private Function TxtToarByte(ByVal trameAsc As String) As Byte()
        Dim j As Integer
        ' This expects an even count of hex digits with no separators, so "0A1F" gives {&H0A,
        ' &H1F}. An empty string gives an empty array, because the upper bound is -1.
        Dim bytes(CInt(trameAsc.Length / 2 - 1)) As Byte
        ' decoupe et replace dans la string HEX
        For j = 0 To bytes.Length - 1
            bytes(j) = Convert.ToByte(trameAsc.Substring(j * 2, 2), 16)
        Next
        Return bytes
    End Function
    ''' <summary>
    ''' ' transforme un bytearray en chaine ASC
    ''' </summary>
    Private Function arByteToHex(ByVal Bdata() As Byte) As String
        Dim binhex As String = String.Empty
        For i As Integer = 0 To Bdata.Length - 1
            binhex = binhex + Bdata(i).ToString("X2")
        Next
        Return binhex
    End Function

    Public Function arByteToHexSpace(ByVal BData() As Byte) As String
        Dim binhex As String = String.Empty

        ' formate l'affichage du buffer reçu en hex valeur de 2 caracteres espacés
        For i As Integer = 0 To BData.Length - 1
            ' Every byte is followed by a space, including the last one, so {1, 255} gives "01 FF
            ' ".
            binhex = binhex + BData(i).ToString("X2") + " "
        Next
        Return binhex
    End Function
    ''' <summary>
    ''' nettoie une chaine pour ne laisser que les caractères hex
    ''' </summary>
    Public Function FilterBinary(ByVal sequence As String)
        Dim i As Integer
        Dim c As String = String.Empty
        Dim c2 As String = String.Empty
        'clean la ligne des caractéres non héxa
        sequence = sequence.ToUpper
        For i = 0 To sequence.Length - 1
            c2 = sequence.Substring(i, 1)
            Select Case c2
                Case "0" To "9"
                    c = c + c2
                Case "A", "B", "C", "D", "E", "F"
                    c = c + c2
                Case Else
            End Select
        Next
        Return c
    End Function
    ''' <summary>
    ''' transforme un bytearray en chaine Ascii
    ''' </summary>
    Public Function arByteToAsc(ByVal BData() As Byte) As String
        Return System.Text.Encoding.ASCII.GetString(BData)
    End Function
    ''' <summary>
    ''' transforme une chaine hex en Ascii
    ''' </summary>
    Public Function HexToAsc(ByVal sequence As String) As String
        Dim i As Integer
        Dim v As Integer
        Dim c As String = String.Empty

        For i = 0 To sequence.Length - 1 Step 2
            v = Val("&h" & sequence.Substring(i, 2))
            ' Bytes 0 to 31 are shown as "_" so control bytes do not break the display. The input
            ' needs an even length, or the last Substring throws.
            If v > 31 Then
                c += Chr(v)
            Else
                c += "_"
            End If
        Next
        Return c
    End Function
    '''<summary>
    ''' ' transforme une chaine ASCII en chaine Hex
    ''' </summary>
    Public Function TxtToHex(ByVal sequence As String) As String
        Dim binhex As String = String.Empty
        For i As Integer = 0 To sequence.Length - 1
            ' Asc uses the system ANSI code page, so "AB" gives "4142".
            binhex = binhex + Asc(sequence.Substring(i, 1)).ToString("X2")
        Next
        Return binhex
    End Function

    Private Function ToHex(ByVal terme As String, ByVal taille As Integer) As String
        ' The value is padded with zeros on the left and only the last taille digits are kept. So
        ' "25" with 2 gives "19", "300" with 2 gives "2C", and text that is not a number gives
        ' "00".
        Return Strings.Right("0000000000000000" & Hex(Val(terme)), taille)
    End Function

    Private Function HexToCtrlCarac(ByVal chaineHex As String) As String
        Dim i As Integer
        Dim c As String = String.Empty
        Dim v As String = String.Empty
        Dim d As Integer = 0
        For i = 0 To chaineHex.Length - 1 Step 2
            c = chaineHex.Substring(i, 2)
            d = Val("&h" & c)
            Select Case d
                ' Printable bytes up to 122 appear as text, and 123 to 255 appear as "<XX>" with
                ' the digits as given.
                Case 0 To 31
                    v += Ctrl(d)
                Case 32 To 122
                    v += Chr(d)
                Case 123 To 255
                    v += "<" & c & ">"
            End Select
        Next
        Return v
    End Function

    ''' <summary>Nom du caractère de contrôle d (0 à 31), par exemple "<CR>"</summary>
    Private Function Ctrl(ByVal d As Integer) As String
        Dim Noms() As String = {"NUL", "SOH", "STX", "ETX", "EOT", "ENQ", "ACK", "BEL", "BS", "TAB", "LF", "VT", "FF", "CR", "SO", "SI",
                                "DLE", "DC1", "DC2", "DC3", "DC4", "NAK", "SYN", "ETB", "CAN", "EM", "SUB", "ESC", "FS", "GS", "RS", "US"}
        If d < 0 Or d > 31 Then Return ""
        Return "<" & Noms(d) & ">"
    End Function

    ''' <summary>Inverse l'ordre des octets d'une chaîne hexadécimale : "0A0B0C" donne "0C0B0A"</summary>
    Private Function SwapHexBytes(ByVal chaineHex As String) As String
        Dim v As String = String.Empty
        For i As Integer = chaineHex.Length - 2 To 0 Step -2
            v += chaineHex.Substring(i, 2)
        Next
        Return v
    End Function

    Private Function arByteToNsec(ByVal B() As Byte) As String
        Dim sB As String = String.Empty
        Dim Nsec As Double
        Dim sec_j As Double = 86400000000000
        Dim sec_h As Double = 3600000000000
        Dim sec_m As Double = 60000000000
        Dim sec_s As Double = 1000000000
        Dim sec_ms As Double = 1000000
        Dim j As Double
        Dim h As Double
        Dim m As Double
        Dim s As Double
        Dim ms As Double
        Dim i As Integer = 0
        While i < 8
            ' The eight bytes are read from B(7) down to B(0), so B(0) is the least significant
            ' byte of a 64-bit nanosecond count, and B needs at least eight entries. Each unit is
            ' the whole count of what remains, and the last three digits are the microseconds.
            ' For example, 90061001000000 ns gives "1d1h1m1s1.000".
            sB = sB + B(7 - i).ToString("X2")
            i += 1
        End While
        Nsec = Val("&h" + sB)
        j = Math.Floor(Nsec / sec_j)
        Nsec = Nsec - j * sec_j
        h = Math.Floor(Nsec / sec_h)
        Nsec = Nsec - h * sec_h
        m = Math.Floor(Nsec / sec_m)
        Nsec = Nsec - m * sec_m
        s = Math.Floor(Nsec / sec_s)
        Nsec = Nsec - s * sec_s
        ms = Math.Floor(Nsec / sec_ms)
        Nsec = Math.Floor((Nsec - ms * sec_ms) / 1000)
        Return j.ToString & "d" & h.ToString & "h" & m.ToString & "m" & s.ToString & "s" & ms.ToString & "." & Strings.Right("000" & Nsec.ToString, 3)
    End Function


    ''''' ///////////////////////////////// Report //////////////////////////////////////////////
    ''' <summary>
    ''' dates and show message in report window
    ''' </summary>
    ''' msg:message to report
    Public Sub report(ByVal msg As String)
        ' An empty message, or one equal to the previous one, is skipped so repeated events do not
        ' flood the report.
        If msg = (LastMsg) Or msg = "" Then Exit Sub
        BoxReport.AppendText(String.Format("{0: 00}", Now.Second) + "." + String.Format("{0:000}", Now.Millisecond) + ": " + msg + vbCrLf)
        LastMsg = msg
    End Sub

    '''''////////////////////////////// editor & report ////////////////////////////////////////
    '''efface la fenêtre d'édition 
    Private Sub ClearEditor_Click(sender As Object, e As EventArgs) Handles ClearEditor.Click
        Editeur.Text = ""
    End Sub

    ' bloque les entrées de modif ip pendant connect
    Private Sub verrou(value As Boolean)
        ' When value is True, the endpoint and mode fields are locked while a link is open, and
        ' the button becomes Stop.
        BoxRemoteIP.ReadOnly = value
        BoxRemotePort.ReadOnly = value
        ListInterface.Enabled = Not value
        BoxLocalPort.ReadOnly = value
        BoxClientServer.Enabled = Not value
        BtStart.Text = CStr(IIf(value, "Stop", "Start"))
        PaneauTCP.Enabled = Not value
        SelectionUDP.Enabled = Not value
        SelectionTCP.Enabled = Not value
    End Sub

    Private Sub ClearReport_Click(sender As Object, e As EventArgs) Handles ClearReport.Click
        '    efface le rapport
        BoxReport.Text = ""
    End Sub
    '    ''' <summary>
    '    ''' Met une horodate dans la fenêtre d'édition
    '    ''' </summary>
    Private Sub Horodate()
        ' si option horodate coochée alors ajoute l'horodate
        If OptionTimeStamp.Checked Then Editeur.AppendText(String.Format("{0:00}", Now.Second) + "." + String.Format("{0:000}", Now.Millisecond) + " ")
    End Sub

    ''' ///////////////////////////////// Network Parameters //////////////////////////////////////////////
    ''' <summary>
    ''' Met à jour les champs IP des différents protocoles en foction de l'interface sélectionnée
    ''' </summary>
    Private Sub ListInterface_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListInterface.SelectedIndexChanged
        Dim ipad As System.Net.IPAddress
        ipad = IPAddress.Parse(ListInterface.Text)
        Select Case TabC.SelectedTab.Name
            Case "Network"
                ' With OptionRemote, the octets typed by the user are kept, and SelectedInterface
                ' is not updated either.
                If OptionRemote.Checked Then Exit Sub
                ' The first three octets of the chosen local address are copied into the network
                ' fields.
                BoxIP0.Text = ipad.GetAddressBytes(0)
                BoxIP1.Text = ipad.GetAddressBytes(1)
                BoxIP2.Text = ipad.GetAddressBytes(2)
            Case "FINS"
                ' The fourth byte is converted to its decimal text, then to two hex digits.
                SA1.Text = ToHex(ipad.GetAddressBytes(3), 2)
        End Select
        ' This only changes the in-memory setting. It is written to disk at the next
        ' My.Settings.Save.
        My.Settings.SelectedInterface = ListInterface.SelectedIndex
    End Sub
    ''''''''''''''''''''''''''''''ICMP ping sur la machine distante "????????????????????????????"''''''''''''''''''''''''
    Private Sub LabPing_Click(sender As Object, e As EventArgs) Handles LabPing.Click
        Dim pingRequest As New Ping ' Create an object that will Send out the Ping.
        Dim pingOptions As PingOptions = New System.Net.NetworkInformation.PingOptions(255, True) ' Create options for the ping - Set TTL to 255

        Try
            Dim Data As String = "?????????????????????????????" ' Data To Send.
            Dim DataData() As Byte = System.Text.Encoding.ASCII.GetBytes(Data)  ' Encode the data to Byte Array.
            Me.Cursor = Cursors.WaitCursor
            Dim pingReply As PingReply
            ' The timeout is 3000 ms. Any status other than Success, or any exception, turns the
            ' label red, and the cursor is restored on both paths.
            pingReply = pingRequest.Send(BoxRemoteIP.Text, 3000, DataData, pingOptions) ' Send the Ping and store the result 'Timeout 3000 ms

            If pingReply.Status = IPStatus.Success Then   '  Verifiy That State, anything but success is a fail.
                LabPing.ForeColor = Color.GreenYellow
                ' DA1 is taken from the remote address only after a successful reply.
                If TabC.SelectedTab.Name = "FINS" Then Get_DA1fromIP(BoxRemoteIP.Text)
            Else
                LabPing.ForeColor = Color.Red
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            LabPing.ForeColor = Color.Red
            Me.Cursor = Cursors.Default
        Finally
            pingRequest.Dispose()
        End Try
    End Sub

    ''''''''''''''''''''''''''''''''''''''' FINS ''''''''''''''''''''''''''''''''''
    Private Sub SelectionUDP_CheckedChanged(sender As Object, e As EventArgs) Handles SelectionUDP.CheckedChanged
        If TabC.SelectedTab.Name = "FINS" And SelectionUDP.Checked Then Get_SA1fromIP(ListInterface.Text)
        ' This only enables auto-reply. It is disabled in the client/server handler when neither
        ' server nor UDP is selected.
        If TabC.SelectedTab.Name = "Terminal" And SelectionUDP.Checked Then OptionAutoReply.Enabled = True
    End Sub
    Private Sub SendBin(ByVal req() As Byte)
        ' Reply state is cleared before sending so the next analysis does not see the previous
        ' answer.
        Reply = ""
        ReplyOk = False
        probleme = False
        Recv = Nothing
        ReponseFINS = ""
        Try
            ' The TCP client is tried first, then the TCP server, then UDP when Connected. If none
            ' of these applies, nothing is sent and nothing is reported.
            If clientTCP.Connected Then
                clientTCP.SendBin(req)
            ElseIf ServeurTCP.Connected Then
                ServeurTCP.SendBin(req)
            ElseIf Connected Then
                ClientUDP.Send(req, req.Length)
            End If
        Catch ex As Exception
            report(ex.ToString)

        End Try

    End Sub

    Private Sub TimRcv_Tick(sender As Object, e As EventArgs) Handles TimRcv.Tick
        ' The timer is stopped first so each arming leads to exactly one analysis.
        TimRcv.Enabled = False
        Receiving = False

        Analyse_reception()

    End Sub

End Class
