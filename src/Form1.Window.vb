' Handles the main window's lifecycle and its connection start and stop. Load restores saved
' request histories, Modbus fields, window size and the chosen network interface into the
' controls. Resizing lays the controls out from the current form size. Switching tabs first calls
' SaveParameters, then points the shared address, port and transport controls at the protocol of
' the new tab. The Start button uses those controls to open a TCP client, a TCP server or a UDP
' socket, or to close the open one, and the Connected flag decides which of the two it does.
Imports System.Net.Sockets
Imports System.Net
Imports System.Threading
Imports System.Net.NetworkInformation
Imports System.IO.Ports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If My.Settings.MustUpgrade Then
            ' Upgrade settings from the previous version
            My.Settings.Upgrade()

            ' Disable My.Settings.Upgrade in future
            My.Settings.MustUpgrade = False
            My.Settings.Save()
        End If

        ' Every step below shares this one Try, so the first exception shows its message and skips
        ' all later steps, leaving those controls at their designer defaults.
        Try
            ' Both grids get 100 rows, matching the 0 To 99 header loop further down.
            DgReg.RowCount = 100
            DgCoil.RowCount = 100
            DgReg.TopLeftHeaderCell.Value = "Register"
            DgCoil.TopLeftHeaderCell.Value = "Coil"
            SessionID = "00000000"
            Me.Width = My.Settings.FormWidth
            Me.Height = My.Settings.FormHeight
            Me.Top = 10
            Me.Left = 10
            ' BeginUpdate stops repainting while five empty items go into each list. Those
            ' placeholders are required, because the loading code further down assigns Items(0) to
            ' Items(4) by index, and that would throw on an empty list.
            ListCIP.BeginUpdate()
            ListTagName.BeginUpdate()
            ListMS.BeginUpdate()
            ListFINS.BeginUpdate()
            ListModbus.BeginUpdate()
            ListBooster.BeginUpdate()
            ListTerm.BeginUpdate()
            For i As Integer = 0 To 4
                ListCIP.Items.Add("")
                ListTagName.Items.Add("")
                ListMS.Items.Add("")
                ListFINS.Items.Add("")
                ListModbus.Items.Add("")
                ListTerm.Items.Add("")
                ListBooster.Items.Add("")
            Next
            ListBooster.EndUpdate()
            ListModbus.EndUpdate()
            ListFINS.EndUpdate()
            ListMS.EndUpdate()
            ListTagName.EndUpdate()
            ListCIP.EndUpdate()
            ListTerm.EndUpdate()

            For i = 0 To 99
                ' Row i is labelled 10*i in the register grid and 16*i in the coil grid, so row 3
                ' reads 30 and 48.
                DgReg.Rows(i).HeaderCell.Value = CStr(10 * i)
                DgCoil.Rows(i).HeaderCell.Value = CStr(16 * i)
            Next

            ' Left empty here; each tab's Case in TabC_Selected fills in its own remote port.
            BoxRemotePort.Text = ""
            ' Runs before SelectedIndex is restored, because setting an index needs ListInterface
            ' to already hold its items.
            GetNetworkCardInfo()

            ' A saved index past the end of the list throws. The empty Catch keeps the current
            ' selection and lets loading go on.
            Try
                ListInterface.SelectedIndex = My.Settings.SelectedInterface
            Catch ex As Exception
            End Try

            ' The root node's text joins the interface address and the host name, while its Tag
            ' keeps the address alone.
            NodeTree.Nodes.Add(ListInterface.Text & ": " & Dns.GetHostName)
            NodeTree.Nodes(0).Tag = ListInterface.Text
            ' ListInterface.Text is empty when the computer has no IPv4 address. Otherwise it must
            ' parse as an IP address, or the outer Catch shows the error and none of the saved
            ' requests or Modbus settings below are loaded.
            If ListInterface.Text <> "" Then
                Dim IpLoc As IPAddress = IPAddress.Parse(ListInterface.Text)
                BoxIP0.Text = IpLoc.GetAddressBytes()(0)
                BoxIP1.Text = IpLoc.GetAddressBytes()(1)
                BoxIP2.Text = IpLoc.GetAddressBytes()(2)
            End If

            ' Each list's five placeholders are replaced by its five saved requests, in slot
            ' order.
            ListCIP.Items(0) = My.Settings.CIP0
            ListCIP.Items(1) = My.Settings.CIP1
            ListCIP.Items(2) = My.Settings.CIP2
            ListCIP.Items(3) = My.Settings.CIP3
            ListCIP.Items(4) = My.Settings.CIP4
            ListTagName.Items(0) = My.Settings.TagName0
            ListTagName.Items(1) = My.Settings.TagName1
            ListTagName.Items(2) = My.Settings.TagName2
            ListTagName.Items(3) = My.Settings.TagName3
            ListTagName.Items(4) = My.Settings.TagName4
            ListMS.Items(0) = My.Settings.MS0
            ListMS.Items(1) = My.Settings.MS1
            ListMS.Items(2) = My.Settings.MS2
            ListMS.Items(3) = My.Settings.MS3
            ListMS.Items(4) = My.Settings.MS4
            ListFINS.Items(0) = My.Settings.Fins0
            ListFINS.Items(1) = My.Settings.Fins1
            ListFINS.Items(2) = My.Settings.Fins2
            ListFINS.Items(3) = My.Settings.Fins3
            ListFINS.Items(4) = My.Settings.Fins4
            ListModbus.Items(0) = My.Settings.Modbus0
            ListModbus.Items(1) = My.Settings.Modbus1
            ListModbus.Items(2) = My.Settings.Modbus2
            ListModbus.Items(3) = My.Settings.Modbus3
            ListModbus.Items(4) = My.Settings.Modbus4
            ListTerm.Items(0) = My.Settings.Terminal0
            ListTerm.Items(1) = My.Settings.Terminal1
            ListTerm.Items(2) = My.Settings.Terminal2
            ListTerm.Items(3) = My.Settings.Terminal3
            ListTerm.Items(4) = My.Settings.Terminal4
            ' Terminal requests are also kept in two five-element arrays. One holds the same ASCII
            ' settings shown in ListTerm; the other is filled from the separate binary settings,
            ' which are not shown in any list.
            ListRequeteAscii(0) = My.Settings.Terminal0
            ListRequeteAscii(1) = My.Settings.Terminal1
            ListRequeteAscii(2) = My.Settings.Terminal2
            ListRequeteAscii(3) = My.Settings.Terminal3
            ListRequeteAscii(4) = My.Settings.Terminal4
            ListRequeteBin(0) = My.Settings.TerminalBin0
            ListRequeteBin(1) = My.Settings.TerminalBin1
            ListRequeteBin(2) = My.Settings.TerminalBin2
            ListRequeteBin(3) = My.Settings.TerminalBin3
            ListRequeteBin(4) = My.Settings.TerminalBin4
            ListBooster.Items(0) = My.Settings.Boost0
            ListBooster.Items(1) = My.Settings.Boost1
            ListBooster.Items(2) = My.Settings.Boost2
            ListBooster.Items(3) = My.Settings.Boost3
            ListBooster.Items(4) = My.Settings.Boost4
            ' Modbus cycle delay, unit ID, start address and quantity come straight from the
            ' settings into their text boxes.
            CycleMdb.Text = My.Settings.DelaiCycleMdb
            UnitID.Text = My.Settings.ModbusUnitID
            StartAddress.Text = My.Settings.ModbusStartAddr
            Quantity.Text = My.Settings.ModbusQty
            ' The width is Header + CSD - Service - send button - 10, so widths of 400, 300, 200
            ' and 80 give 410. The tag-name group takes the same width and sits 10 pixels right of
            ' the Service group.
            GroupCIP_CIA.Width = GroupCIP_Header.Width + GroupCIP_CSD.Width - GroupCIP_Service.Width - Bt_SendCIP.Width - 10
            GroupCIP_TagName.Width = GroupCIP_CIA.Width
            GroupCIP_TagName.Left = GroupCIP_Service.Width + 10
            IPmin.Text = My.Settings.IPmin
            IPmax.Text = My.Settings.IPmax
            ' These two loaders run last, so any exception earlier in this Try stops them from
            ' running.
            LoadFinsErrCode()
            Load_Error()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on ResizeEnd and SizeChanged, and TabC_Selected also calls it directly. Every size is
    ''' recomputed from the form size with fixed margins. With a 1400-wide form and a 300-wide
    ''' ComBox, TabC becomes 1040 wide and ComBox.Left becomes 1070.
    ''' </summary>
    Private Sub Form1_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd, Me.SizeChanged
        Try
            TabC.Width = Me.Width - ComBox.Width - 60
            Editeur.Height = Me.Height - 310
            Editeur.Left = 12
            Editeur.Width = Me.Width - ComBox.Width - 60
            ComBox.Left = Me.Width - ComBox.Width - 30
            ComBox.Height = Me.Height - PanelStart.Height - 115
            BoxReport.Height = ComBox.Height - 340
            ' Centres PanelStart under ComBox. With ComBox at Left 1070 and Width 300 and a
            ' 100-wide panel, the result is 1070 + 150 - 50 = 1170. The division gives a Double,
            ' which is converted back to an integer on assignment.
            PanelStart.Left = ComBox.Left + (ComBox.Width / 2) - (PanelStart.Width / 2)
            PanelEditeur.Width = TabC.Width - 80
            PanelStart.Top = ComBox.Height + 40
            ClearEditor.Left = TabC.Width - 20
            LabHelp.Left = Me.Width - 54
            LabNewVersion.Left = Me.Width - 80
            BarOnLine.Width = Me.Width - ComBox.Width - 60
            ' Sizes shared by every tab are set above; each Case here only overrides what its own
            ' tab needs. On the Network tab, the editor is narrowed and moved right to leave room
            ' for NodeTree.
            Select Case TabC.SelectedTab.Name
                Case "Network"
                    Editeur.Width = Me.Width - NodeTree.Width - ComBox.Width - 78
                    NodeTree.Height = Editeur.Height
                    Editeur.Left = NodeTree.Width + 30
                Case "FINS"
                    ListFINS.Width = TabC.Width - 160
                    Bt_SendFins.Left = TabC.Width - 120
                    PanelFINSSendEvery.Left = Bt_SendFins.Left - 20
                Case "Terminal"
                    ListTerm.Width = TabC.Width - 210
                    ClearListTerm.Left = TabC.Width - 150
                    LabTerm.Width = ListTerm.Width
                    Bt_SendTerm.Left = TabC.Width - 120
                    OptionAutoReply.Left = Bt_SendTerm.Left - 18
                    PanelTermSendEvery.Left = Bt_SendTerm.Left - 22
                Case "Modbus"
                    ' GroupMdbSlave takes space only in server mode or when OptionModbus is
                    ' checked. The editor then shrinks by the group's height, the group sits 50
                    ' pixels above the form bottom, and both grids share the width left of
                    ' GroupModbus.
                    If (SelectionServer.Checked = True) Or (OptionModbus.Checked = True) Then
                        Editeur.Height = Me.Height - GroupMdbSlave.Height - 320
                        GroupMdbSlave.Top = Me.Height - GroupMdbSlave.Height - 50
                        GroupMdbSlave.Width = Editeur.Width
                        DgReg.Width = GroupMdbSlave.Width - GroupModbus.Width - 50
                        DgCoil.Width = DgReg.Width
                        GroupModbus.Left = GroupMdbSlave.Width - GroupModbus.Width - 10
                    Else
                        Editeur.Height = Me.Height - 310
                    End If
                    ListModbus.Width = TabC.Width - 220
                    Bt_SendMbus.Left = ListModbus.Width + 50
                    PanelSendEvery.Left = Bt_SendMbus.Left
                Case "Booster"
                    ListBooster.Width = TabC.Width - 140
                    RepBooster.Width = ListBooster.Width
                    BtTeach.Left = ListBooster.Width + 44
                    BtBoost.Left = BtTeach.Left
                    BoostAscii.Width = ListBooster.Width
                    BoostRepAscii.Width = RepBooster.Width
            End Select
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The size is stored only when it exceeds 1200 by 800, so closing a smaller window leaves
        ' the previously saved size in place.
        If Me.Width > 1200 Then My.Settings.FormWidth = Me.Width
        If Me.Height > 800 Then My.Settings.FormHeight = Me.Height
        Try
            My.Settings.SelectedInterface = ListInterface.SelectedIndex
        Catch
        End Try
        ' Exactly one transport is closed: the TCP client if it is connected, otherwise the server
        ' if it is connected, otherwise the UDP client. An ObjectDisposedException from a socket
        ' that is already gone is ignored, so SaveParameters still runs.
        If Connected Then
            Try
                If clientTCP.Connected Then
                    clientTCP.SubDeconnexionDuServeur()
                ElseIf ServeurTCP.Connected Then
                    ServeurTCP.SubArreterServeur()
                Else
                    ClientUDP.Close()
                End If
            Catch ex As ObjectDisposedException
            End Try
        End If
        SaveParameters()
    End Sub

    Private Sub TabC_Selected(sender As Object, e As TabControlEventArgs) Handles TabC.Selected
        ' Runs while the shared address and port boxes still hold the values of the tab being
        ' left, before the Case below overwrites them.
        SaveParameters()
        PreviousTab = TabC.SelectedTab.Name
        ' Resets the shared controls to one common state. Each Case below then changes only what
        ' differs for its tab.
        NodeTree.Visible = False
        PanelStart.Visible = True
        OptionTimeStamp.Visible = True
        OptionEcho.Visible = False
        OptionBin.Visible = False
        OptionAscii.Visible = False
        OptionAllCIP.Visible = False
        OptionModbus.Visible = False
        GroupMdbSlave.Visible = False
        BtFill.Enabled = True
        PanelSendEvery.Visible = True
        LabMonitor.Visible = True
        Bt_SendMbus.Enabled = True
        PanelCoil.Visible = False
        BoxClientServer.Enabled = True
        PanelEditeur.Visible = True
        BoxRemotePort.Enabled = True
        BoxLocalPort.Enabled = True
        ' Layout is redone for the new tab, since Form1_ResizeEnd branches on the selected tab's
        ' name.
        Form1_ResizeEnd(sender, e)
        Select Case e.TabPage.Name
            ' The Network tab uses a fixed remote port, disables every transport choice, and shows
            ' NodeTree in place of the start panel and editor panel.
            Case "Network"
                BoxRemoteIP.Text = My.Settings.RemoteIPAddressNetwork
                BoxRemotePort.Text = "44818"
                NodeTree.Visible = True
                PanelStart.Visible = False
                SelectionServer.Enabled = False
                SelectionUDP.Enabled = False
                SelectionTCP.Enabled = False
                TimStatus.Enabled = False
                BoxClientServer.Enabled = False
                PanelEditeur.Visible = False
                BoxRemotePort.Enabled = False
                BoxLocalPort.Enabled = False
            ' The CIP tab forces a TCP client on a locked remote port. It also resets SessionID to
            ' all zeros and Vsid to 0, so any later exchange begins without a prior session.
            Case "CIP"
                BoxRemoteIP.Text = My.Settings.RemoteIPAddressCIP
                BoxRemotePort.Text = "44818"
                BoxRemotePort.Enabled = False
                BoxLocalPort.Enabled = True
                BoxLocalPort.Text = "0"
                OptionAscii.Visible = True
                OptionAscii.Checked = False
                OptionAllCIP.Visible = True
                GroupCIP_CSD.Visible = True
                GroupCIP_Service.Visible = True
                EIPCommand.Text = "006F"
                AfficheCrLf.Visible = False
                SessionID = "00000000"
                Vsid = 0
                SelectionUDP.Enabled = False
                SelectionTCP.Enabled = True
                SelectionTCP.Checked = True
                SelectionServer.Enabled = False
                SelectionClient.Checked = True
                PanelStart.Visible = False
                TimStatus.Enabled = True
            Case "MsgService"
                BoxRemoteIP.Text = My.Settings.RemoteIPAddressMS
                BoxRemotePort.Text = My.Settings.RemotePortMS
                BoxRemotePort.Enabled = True
                BoxLocalPort.Enabled = True
                BoxLocalPort.Text = "0"
                OptionAscii.Visible = True
                OptionAscii.Checked = False
                AfficheCrLf.Visible = False
                SelectionUDP.Enabled = True
                SelectionTCP.Enabled = True
                SelectionTCP.Checked = True
                SelectionServer.Enabled = False
                SelectionClient.Checked = True
                TimStatus.Enabled = True
                ' The MsgService, FINS, Terminal and Booster tabs all check TCP first and then
                ' apply a saved UDP flag. If the flag is True, the UDP radio button takes over
                ' from TCP.
                SelectionUDP.Checked = My.Settings.ModeUDP_MS
            ' On the FINS tab, both ports start at 9600, and Get_DA1fromIP is given the restored
            ' remote address.
            Case "FINS"
                OptionAscii.Visible = True
                OptionAscii.Checked = True
                BoxRemoteIP.Text = My.Settings.RemoteIPAddressFINS
                BoxLocalPort.Text = "9600"
                BoxRemotePort.Text = "9600"
                BoxRemoteIP.Text = My.Settings.RemoteIPAddressFINS
                AfficheCrLf.Visible = False
                SelectionUDP.Enabled = True
                SelectionTCP.Enabled = True
                SelectionTCP.Checked = True
                SelectionServer.Enabled = False
                SelectionClient.Checked = True
                FINS_TCPHeader.Visible = True
                TimStatus.Enabled = True
                BoxRemotePort.Enabled = True
                BoxLocalPort.Enabled = True
                Get_DA1fromIP(BoxRemoteIP.Text)
                SelectionUDP.Checked = My.Settings.ModeUDP_FINS
            ' The Modbus tab falls back to a fixed remote address when none is saved. Server mode
            ' is enabled only here and on the Terminal tab.
            Case "Modbus"
                Editeur.Height = Me.Height - 310
                BoxRemotePort.Text = "502"
                BoxRemoteIP.Text = My.Settings.RemoteIPAddressModbus
                If BoxRemoteIP.Text = "" Then BoxRemoteIP.Text = "192.168.250.1"
                BoxLocalPort.Text = "502"
                AfficheCrLf.Visible = False
                SelectionUDP.Enabled = False
                SelectionTCP.Enabled = True
                SelectionTCP.Checked = True
                SelectionServer.Enabled = True
                SelectionClient.Checked = True
                DgReg.Visible = False
                OptionModbus.Visible = True
                OptionModbus.Checked = False
                TimStatus.Enabled = True
                BoxRemotePort.Enabled = True
                BoxLocalPort.Enabled = True
            Case "Terminal"
                OptionAscii.Visible = False
                BoxRemoteIP.Text = My.Settings.RemoteIPAddressTerminal
                BoxLocalPort.Text = My.Settings.LocalPortTerminal
                BoxRemotePort.Text = My.Settings.RemotePortTerminal
                AfficheCrLf.Visible = True
                OptionEcho.Visible = True
                OptionBin.Visible = True
                SelectionUDP.Enabled = True
                SelectionTCP.Enabled = True
                SelectionTCP.Checked = True
                SelectionServer.Enabled = True
                SelectionClient.Checked = True
                TimStatus.Enabled = True
                BoxRemotePort.Enabled = True
                BoxLocalPort.Enabled = True
                SelectionUDP.Checked = My.Settings.ModeUDP_Term
            Case "Booster"
                OptionAscii.Visible = True
                BoxLocalPort.Text = "9600"
                BoxRemotePort.Text = My.Settings.RemotePortBooster
                BoxRemoteIP.Text = My.Settings.RemoteIPAddressBooster
                BoxLocalPort.Text = My.Settings.LocalPortBooster
                AfficheCrLf.Visible = False
                SelectionUDP.Enabled = True
                SelectionTCP.Enabled = True
                SelectionTCP.Checked = True
                SelectionServer.Enabled = False
                SelectionClient.Checked = True
                TimStatus.Enabled = True
                BoxRemotePort.Enabled = True
                BoxLocalPort.Enabled = True
                SelectionUDP.Checked = My.Settings.ModeUDP_Boost
        End Select
        ' The report box and both TCP objects' Msg buffers are cleared, so output from the
        ' previous tab does not carry over.
        BoxReport.Text = ""
        clientTCP.Msg = ""
        ServeurTCP.Msg = ""
    End Sub

    Private Sub BtStart_Click(sender As Object, e As EventArgs) Handles BtStart.Click
        ' The same button starts a connection while Connected is False and stops it otherwise.
        If Not Connected Then
            ' The port text is converted to an integer implicitly, and there is no Try around
            ' these lines.
            LocalEP = New IPEndPoint(System.Net.IPAddress.Parse(ListInterface.Text), BoxLocalPort.Text)
            If BoxRemoteIP.Text <> "" Then RemoteEP = New IPEndPoint(System.Net.IPAddress.Parse(BoxRemoteIP.Text), BoxRemotePort.Text)
            ' A remote address whose fourth octet is 255 is refused before any socket is opened,
            ' and the method leaves before the cursor changes.
            If RemoteEP.Address.GetAddressBytes()(3) = 255 Then
                MsgBox("Broadcasted address not supported")
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            If SelectionTCP.Checked Then
                If SelectionServer.Checked Then
                    ServeurTCP.SubDemarrerServeur(ListInterface.Text, Convert.ToInt32(BoxLocalPort.Text))
                Else
                    ' After the connect call, the loop keeps pumping window messages until
                    ' Connected or probleme is set. Both flags are changed outside this method.
                    clientTCP.SubconnexionAuServeur(BoxRemoteIP.Text, BoxRemotePort.Text, 0)
                    probleme = False
                    Do
                        Application.DoEvents()
                    Loop Until Connected Or probleme
                    If Not probleme AndAlso TabC.SelectedTab.Name = "FINS" Then 'Get FINS destination node address, source node address is set when hitting Start button
                        Get_DA1fromIP(BoxRemoteIP.Text)
                        Get_SA1fromIP(ListInterface.Text)
                        Dim StringToSend = String.Empty
                        If SelectionTCP.Checked Then StringToSend = "46494E530000000C0000000000000000000000" & SA1.Text
                        Horodate()
                        Editeur.AppendText("<--: " & StringToSend & " [FINS NODE ADDRESS DATA SEND] sent by Etherway" & vbCrLf)
                        TimeOut.Enabled = True 'Start timer
                        SendBin(TxtToarByte(StringToSend)) 'Sending FINS node address data send command
                        ' Both flags are cleared before waiting, so an earlier reply or error
                        ' cannot end this wait at once.
                        probleme = False
                        ReplyOk = False
                        Do
                            Application.DoEvents()
                        Loop Until ReplyOk Or probleme
                        If Not probleme Then
                            ' The reply is accepted only when its first four bytes equal the
                            ' prefix the request began with. Byte 19 then becomes SA1 and byte 23
                            ' becomes DA1. Each Tag holds the decimal value and each Text holds it
                            ' through ToHex with width 2, so a byte of 10 gives a Tag of 10.
                            If arByteToHex(Recv).Substring(0, 8) = "46494E53" Then
                                SA1.Tag = Recv(19).ToString
                                SA1.Text = ToHex(SA1.Tag, 2)
                                DA1.Tag = Recv(23)
                                DA1.Text = ToHex(Recv(23), 2)
                                Tip.SetToolTip(SA1, SA1.Tag)
                                Tip.SetToolTip(DA1, DA1.Tag)
                            End If
                        End If
                    End If
                End If
            ElseIf SelectionUDP.Checked Then
                ' For FINS over UDP, the node addresses are taken from the two IP addresses before
                ' the port opens, because no handshake follows on this path.
                If TabC.SelectedTab.Name = "FINS" Then
                    Get_DA1fromIP(BoxRemoteIP.Text)
                    Get_SA1fromIP(ListInterface.Text)
                End If
                Try
                    ' The client is bound to the chosen local interface and port. Connect then
                    ' fixes RemoteEP as its default peer. A bind failure, usually a port already
                    ' in use, jumps to EndStart.
                    ClientUDP = New UdpClient(LocalEP)
                    ClientUDP.Connect(RemoteEP)
                Catch ex As SocketException
                    MsgBox("Fail to open UDP port" & vbCrLf & "Check if the local port is already used by another program")
                    GoTo EndStart
                End Try
                Try
                    ' One asynchronous receive is started here, and OnUDPreceive handles the first
                    ' datagram.
                    ClientUDP.BeginReceive(New AsyncCallback(AddressOf OnUDPreceive), Nothing)
                Catch ex As Exception
                    MsgBox("fail to receive response: " & ex.ToString)
                    GoTo EndStart
                End Try
                report("Opening UDP port " & BoxLocalPort.Text)
            End If
        Else
            ' While BtBoost is checked, Stop closes nothing and only turns the start panel red.
            If BtBoost.Checked Then
                PanelStart.BackColor = Color.Red
            Else
                ' The transport to close is chosen from the current radio buttons. The UDP client
                ' is also set to Nothing after closing.
                If SelectionTCP.Checked Then
                    If SelectionServer.Checked Then ServeurTCP.SubArreterServeur() Else clientTCP.SubDeconnexionDuServeur()
                ElseIf SelectionUDP.Checked Then
                    ClientUDP.Close()
                    ClientUDP = Nothing
                End If
                LabPing.ForeColor = Color.Silver
                SaveParameters()
            End If
        End If
' The UDP failure paths jump here, so the wait cursor set above is always restored.
EndStart:
        Me.Cursor = Cursors.Default
    End Sub

End Class
