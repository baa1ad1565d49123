' Discovers devices on the network and lists them in NodeTree: a first node for the chosen
' interface, then one node per device. In local mode it broadcasts a FINS request on UDP 9600 and
' collects the addresses that answer in Device. It probes each address with CheckFins and
' Get_AttributAll, then broadcasts an EtherNet/IP request on port 44818 to add devices not yet
' known. In remote mode it pings each address from IPmin to IPmax and probes the ones that answer
' for FINS, EtherNet/IP, Modbus and a CheckNB name. Browsing, checked between steps while
' Application.DoEvents lets the UI run, stops the scan early, and every path ends at SortieScan to
' restore the form.
Imports System.Net
Imports System.Threading
Imports Microsoft.Win32
Imports System.Net.Sockets
Imports System.ComponentModel.Design
Imports System.Text
Imports System.NET.NetworkInformation
Imports System.Diagnostics.Process
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Bt_Browse_Click(sender As Object, e As EventArgs) Handles Bt_Browse.Click
        Dim EipAttribut As EipDevice
        Dim cmd As String
        Dim cmd_byte() As Byte
        Dim MyNode As Integer = 0
        Dim i As Integer
        Dim NewIP As String = String.Empty

        ' Device(0) stays an empty entry, so real devices occupy indexes 1 to DevMax and DevMax =
        ' 0 means none found yet.
        Recv = Nothing
        ReDim Device(0)
        ' Paired with verrou(False) at SortieScan, which every exit path reaches.
        verrou(True)
        NodeTree.Nodes.Clear()
        NodeTree.ImageList = ImageList
        Browsing = True
        BtStopBrowsing.Visible = True
        BarOnLine.Visible = True
        DevMax = 0
        Editeur.Text = ""
        Cursor = Cursors.WaitCursor
        ' The first node stands for the local interface; its Tag holds the interface address.
        ' SortieScan counts on this node to detect "no device" when it is the only one.
        NodeTree.Nodes.Add(ListInterface.Text & ": " & Dns.GetHostName)
        NodeTree.Nodes(0).Tag = ListInterface.Text
        NodeTree.Nodes(0).ImageIndex = 4
        NodeTree.Nodes(0).SelectedImageIndex = 4

        ' Local mode discovers devices by broadcast; the Else branch sweeps an address range with
        ' ping instead.
        If OptionRemote.Checked = False Then
            LocalEP = New IPEndPoint(IPAddress.Parse(ListInterface.Text), 9600)
            NoeudFINSlocal = LocalEP.Address.GetAddressBytes(3).ToString("X2")
            ClientUDP = New UdpClient
            ClientUDP.EnableBroadcast = True
            cmd = "80000701FFFE01" & NoeudFINSlocal & "00012768"
            cmd_byte = TxtToarByte(cmd)
            'FE01 = routing in the PLC
            'FFFF = no routing
            RemoteEP = New IPEndPoint(IPAddress.Parse(SubNet & ".255"), 9600)
            ' Replies are read until one Receive waits 500 ms without data; the resulting
            ' exception ends the Do loop through Exit Do.
            ClientUDP.Client.ReceiveTimeout = 500
            ClientUDP.Send(cmd_byte, cmd_byte.Length, RemoteEP)
            Do
                Try
                    Recv = Nothing
                    ' Receive overwrites RemoteEP with the sender's endpoint, which is how each
                    ' device address is learned.
                    Recv = ClientUDP.Receive(RemoteEP)

                    ' A reply counts only if its bytes 10 and 11 match the last two bytes of the
                    ' request ("2768"). Only the most recently added address is compared, so
                    ' back-to-back replies from one device are stored once.
                    If RemoteEP.Address.ToString <> Device(DevMax).IPaddr AndAlso Recv(10).ToString("X2") & Recv(11).ToString("X2") = "2768" Then
                        DevMax += 1
                        ReDim Preserve Device(DevMax)
                        Device(DevMax).IPaddr = RemoteEP.Address.ToString
                    End If
                    Application.DoEvents()
                Catch ex As Exception
                    Exit Do
                End Try
            Loop
            ClientUDP.Close()

            ' Second pass over the collected addresses. Each one is probed for FINS and then for
            ' EtherNet/IP before the next address is handled.
            For i = 1 To DevMax
                If Browsing = False Then GoTo SortieScan
                NewIP = Device(i).IPaddr
                LabIP.Text = "Scanning " & NewIP
                LabIP.Refresh()
                Device(i).Statut = 1
                ' CheckFins(i) fills the Device(i) fields read below. Statut, preset to 1, becomes
                ' the node's image index.
                CheckFins(i)

                If Device(i).FINS Then
                    NodeTree.Nodes.Add(NewIP & ": " & Device(i).Model)
                    MyNode = NodeTree.Nodes.Count - 1
                    NodeTree.Nodes(MyNode).Name = NewIP
                    NodeTree.Nodes(MyNode).Tag = Device(i).Model
                    NodeTree.Nodes(MyNode).ImageIndex = Device(i).Statut
                    NodeTree.Nodes(MyNode).SelectedImageIndex = Device(i).Statut
                    NodeTree.Nodes(MyNode).SelectedImageIndex = NodeTree.Nodes(MyNode).ImageIndex
                    AddFins(MyNode)
                End If
                Application.DoEvents()

                If Browsing = False Then GoTo SortieScan

                '%%% Check EtherNet/IP
                EipAttribut = Get_AttributAll(NewIP)
                ' Only vendor IDs 47 and 940 are treated as EtherNet/IP here. In the remote
                ' branch, any nonzero vendor ID counts.
                If EipAttribut.VendorID = 47 Or EipAttribut.VendorID = 940 Then
                    Device(i).EIP = True
                    ' With no FINS node for this address, a new node is created from the
                    ' EtherNet/IP identity. Otherwise the existing FINS node is renamed only when
                    ' its Tag is empty or "Unknown".
                    If Device(i).FINS = False Then
                        NodeTree.Nodes.Add(NewIP & ": " & EipAttribut.ProductName)
                        MyNode = NodeTree.Nodes.Count - 1
                        Device(i).Model = EipAttribut.ProductName
                        NodeTree.Nodes(MyNode).Tag = Device(i).Model
                        NodeTree.Nodes(MyNode).Name = NewIP
                        NodeTree.Nodes(MyNode).Text = NewIP & ": " & EipAttribut.ProductName
                    ElseIf NodeTree.Nodes(MyNode).Tag = "" Or NodeTree.Nodes(MyNode).Tag = "Unknown" Then
                        Device(i).Model = EipAttribut.ProductName
                        NodeTree.Nodes(MyNode).Tag = Device(i).Model
                        NodeTree.Nodes(MyNode).Text = NewIP & ": " & EipAttribut.ProductName
                    End If

                    ' The image index is taken straight from GetEipStatus, so 0 (send failed) or 6
                    ' (unrecognised model prefix) can replace the FINS status.
                    NodeTree.Nodes(MyNode).ImageIndex = GetEipStatus(NewIP, Device(i).Model)
                    NodeTree.Nodes(MyNode).SelectedImageIndex = NodeTree.Nodes(MyNode).ImageIndex
                    ' AddEip receives the first three characters of the product name, so the name
                    ' must be at least three characters long.
                    AddEip(MyNode, EipAttribut.ProductName.Substring(0, 3), EipAttribut.VendorID)
                End If
                NodeTree.Nodes(MyNode).Expand()
            Next i
            NodeTree.Refresh()
            Application.DoEvents()

            ' Third phase, skipped if Stop was pressed. It broadcasts a 24-byte request on port
            ' 44818 to find EtherNet/IP devices that did not answer the FINS broadcast.
            If Browsing Then
                ClientUDP = New UdpClient
                ClientUDP.EnableBroadcast = True
                cmd = "630000000000000000000000000000000000000000000000"
                cmd_byte = TxtToarByte(cmd)
                RemoteEP = New IPEndPoint(IPAddress.Parse(SubNet & ".255"), 44818)
                ' A blank or zero timeout box gives 0, which a .NET socket treats as no timeout.
                ' Receive then blocks until a reply arrives.
                ClientUDP.Client.ReceiveTimeout = Val(BoxTimeout.Text)
                ClientUDP.Send(cmd_byte, cmd_byte.Length, RemoteEP)
                Do
                    Try
                        Recv = Nothing
                        Recv = ClientUDP.Receive(RemoteEP)
                        NewIP = RemoteEP.Address.ToString
                        For i = 1 To DevMax
                            If NewIP = Device(i).IPaddr Then Exit For 'EIP device already known
                        Next i
                        ' When no Exit For happened, the For loop leaves i at DevMax + 1, meaning
                        ' the address is new. With DevMax = 0 the loop body never runs and i is 1,
                        ' so every reply is new.
                        If i = DevMax + 1 Then
                            Dim EipReply As EipDevice
                            ' Byte 62 of the reply holds the name length, and the name starts at
                            ' byte 63. For example, Recv(62) = 10 sizes EIPname at 10 bytes and
                            ' copies bytes 63 to 72.
                            Dim lenStr As Integer = Recv(62) - 1
                            ' Vendor ID is little-endian: Recv(48) = &H2F and Recv(49) = 0 give
                            ' 47.
                            EipReply.VendorID = Recv(48) + Recv(49) * 256
                            ' Status is built high byte first, so 256, 512 and 1024 test bits 0 to
                            ' 2 of Recv(57).
                            EipReply.Status = Recv(57).ToString("X2") & Recv(56).ToString("X2")

                            Dim EIPname(lenStr) As Byte
                            Array.Copy(Recv, 63, EIPname, 0, EIPname.Count)
                            EipReply.ProductName = Encoding.ASCII.GetString(EIPname)

                            DevMax += 1
                            ReDim Preserve Device(DevMax)
                            Device(DevMax).IPaddr = RemoteEP.Address.ToString
                            Device(DevMax).Model = EipReply.ProductName
                            Device(DevMax).EIP = True
                            NodeTree.Nodes.Add(Device(DevMax).IPaddr & ": " & EipReply.ProductName)
                            MyNode = NodeTree.Nodes.Count - 1
                            NodeTree.Nodes(MyNode).Name = NewIP
                            NodeTree.Nodes(MyNode).Text = NewIP & ": " & EipReply.ProductName
                            If EipReply.VendorID = 47 Then
                                NodeTree.Nodes(MyNode).ImageIndex = 1
                            Else
                                NodeTree.Nodes(MyNode).ImageIndex = 6
                            End If

                            ' And binds tighter than Or, so each test is true when either bit is
                            ' set. The later If wins: Recv(57) = &H02 gives "0200", which passes
                            ' both tests and ends at image 3.
                            If CLng("&H" & EipReply.Status) And 256 Or CLng("&H" & EipReply.Status) And 512 Then
                                NodeTree.Nodes(MyNode).ImageIndex = 2
                            End If
                            If CLng("&H" & EipReply.Status) And 512 Or CLng("&H" & EipReply.Status) And 1024 Then
                                NodeTree.Nodes(MyNode).ImageIndex = 3
                            End If

                            NodeTree.Nodes(MyNode).SelectedImageIndex = NodeTree.Nodes(MyNode).ImageIndex
                            AddEip(MyNode, EipReply.ProductName.Substring(0, 3), EipReply.VendorID)
                            NodeTree.Nodes(MyNode).Expand()
                        End If
                    Catch ex As Exception
                        Exit Do
                    End Try
                    Application.DoEvents()
                Loop While Browsing = True
                ClientUDP.Close()
            End If
        Else
            '*********** IP ping *********

            Dim pingSender As Ping
            Dim options As PingOptions
            Dim buffer() As Byte
            Dim IPnum As Integer
            pingSender = New Ping
            options = New PingOptions(200, True)
            buffer = System.Text.Encoding.ASCII.GetBytes("Ping sent by Etherway")
            Dim DevModbus As String = String.Empty
            Dim DevName As String = String.Empty
            Try

                ' Remote mode probes SubNet plus each last octet from IPmin to IPmax. Addresses
                ' already in Device are skipped; none are present at this point.
                For IPnum = CInt(Val(IPmin.Text)) To CInt(Val(IPmax.Text))
                    DevName = String.Empty
                    Application.DoEvents()
                    If Browsing = False Then Exit For
                    NewIP = SubNet & "." & Convert.ToString(IPnum)
                    LabIP.Text = "Scanning " & NewIP
                    LabIP.Refresh()

                    For i = 1 To DevMax
                        If NewIP = Device(i).IPaddr Then Exit For
                    Next i

                    ' i is DevMax + 1 here, and DevMax is incremented once below, so Device(i) is
                    ' the entry just added. For example, DevMax = 3 gives i = 4, and the new
                    ' device is Device(4).
                    If i = DevMax + 1 Then
                        Dim echoReply As PingReply = pingSender.Send(NewIP, CInt(Val(BoxTimeout.Text)), buffer, options)
                        If echoReply.Status = IPStatus.Success Then

                            ' A reply slower than the timeout shows a warning and ends the whole
                            ' scan rather than just skipping this address.
                            If echoReply.RoundtripTime > Val(BoxTimeout.Text) Then
                                MsgBox("Warning: the response time of device " & NewIP & "(" & echoReply.RoundtripTime.ToString & " ms) is longer than specified Timeout" & vbCrLf & "Increase the Timeout value", MsgBoxStyle.Exclamation)
                                GoTo SortieScan
                            Else
                                DevMax += 1
                                ReDim Preserve Device(DevMax)
                                Device(DevMax).IPaddr = NewIP
                                NodeTree.Nodes.Add(NewIP + ": ")
                                MyNode = NodeTree.Nodes.Count - 1
                                NodeTree.Nodes(MyNode).Name = NewIP

                                Application.DoEvents()
                                If Browsing = False Then GoTo SortieScan

                                CheckFins(i)

                                If Device(i).FINS Then
                                    NodeTree.Nodes(MyNode).Text += Device(i).Model
                                    NodeTree.Nodes(MyNode).Tag = Device(i).Model
                                    NodeTree.Nodes(MyNode).ImageIndex = Device(i).Statut
                                    AddFins(MyNode)
                                End If

                                '%%% Check EtherNet/IP
                                EipAttribut = Get_AttributAll(NewIP)
                                ' Any nonzero vendor ID is converted to True.
                                If EipAttribut.VendorID Then
                                    Device(i).EIP = True
                                    DevName = EipAttribut.ProductName
                                    ' The EtherNet/IP product name is used only when CheckFins
                                    ' left Model empty or set to "Unknown".
                                    If Device(i).Model = "" Or Device(i).Model = "Unknown" Then
                                        Device(i).Model = DevName
                                        NodeTree.Nodes(MyNode).Text += DevName
                                        NodeTree.Nodes(MyNode).Tag = DevName
                                    End If
                                    If EipAttribut.VendorID = 47 Then
                                        NodeTree.Nodes(MyNode).ImageIndex = 1
                                        Dim Stat As Integer = GetEipStatus(NewIP, EipAttribut.ProductName)
                                        ' The status replaces the initial 1 only when it is
                                        ' larger. A failed query returns 0 and leaves the icon at
                                        ' 1, while an unrecognised model prefix returns 6 and
                                        ' replaces it.
                                        If Stat > NodeTree.Nodes(MyNode).ImageIndex Then
                                            NodeTree.Nodes(MyNode).ImageIndex = Stat
                                        End If
                                    Else
                                        NodeTree.Nodes(MyNode).ImageIndex = 6
                                        If CLng("&H" & EipAttribut.Status) And 256 Or CLng("&H" & EipAttribut.Status) And 512 Then
                                            NodeTree.Nodes(MyNode).ImageIndex = 2
                                        End If
                                        If CLng("&H" & EipAttribut.Status) And 512 Or CLng("&H" & EipAttribut.Status) And 1024 Then
                                            NodeTree.Nodes(MyNode).ImageIndex = 3
                                        End If
                                    End If
                                    NodeTree.Nodes(MyNode).SelectedImageIndex = NodeTree.Nodes(MyNode).ImageIndex
                                    AddEip(MyNode, DevName.Substring(0, 3), EipAttribut.VendorID)
                                End If
                                Application.DoEvents()
                                If Browsing = False Then GoTo SortieScan
                                '%%% Check Modbus/TCP
                                DevModbus = ExploreModbus(NewIP)
                                ' ExploreModbus returns an empty string when no Modbus device
                                ' answers. Otherwise a "Modbus" child node is added, and the
                                ' returned text names the device only if no other probe set a
                                ' model.
                                If Not DevModbus = "" Then
                                    NodeTree.Nodes(MyNode).Nodes.Add("Modbus")
                                    Dim j As Integer = NodeTree.Nodes(MyNode).Nodes.Count - 1
                                    NodeTree.Nodes(MyNode).Nodes(j).Name = "Modbus"
                                    NodeTree.Nodes(MyNode).Nodes(j).ImageIndex = 5
                                    NodeTree.Nodes(MyNode).Nodes(j).SelectedImageIndex = 5
                                    If Device(i).Model = "" Then
                                        NodeTree.Nodes(MyNode).Text += DevModbus
                                        NodeTree.Nodes(MyNode).Tag = DevModbus
                                        NodeTree.Nodes(MyNode).ImageIndex = 6
                                    End If
                                End If
                                Application.DoEvents()
                                If Browsing = False Then GoTo SortieScan

                                ' A name from CheckNB is tried only while Model is still
                                ' "Unknown". A device still unnamed after that is shown as unknown
                                ' with image 7.
                                If Device(i).Model = "Unknown" Then
                                    Dim NameInfo As String = CheckNB(NewIP)
                                    If Not NameInfo = "" Then
                                        Device(i).Model = NameInfo
                                        NodeTree.Nodes(MyNode).Tag = NameInfo
                                        NodeTree.Nodes(MyNode).Text += ": " & NameInfo
                                        NodeTree.Nodes(MyNode).ImageIndex = 1
                                    End If
                                End If
                                If Device(i).Model = "Unknown" Then
                                    NodeTree.Nodes(MyNode).Text = NewIP & ": unknown"
                                    NodeTree.Nodes(MyNode).ImageIndex = 7
                                    NodeTree.Nodes(MyNode).SelectedImageIndex = 7
                                End If

                                NodeTree.Nodes(MyNode).Expand()
                                NodeTree.Refresh()

                            End If
                        End If

                    End If
                    ' Runs for every address in the sweep, including skipped or silent ones, and
                    ' always targets the most recently added node.
                    NodeTree.Nodes(MyNode).SelectedImageIndex = NodeTree.Nodes(MyNode).ImageIndex

                Next IPnum

            Catch ex As Exception
                ' Any exception during the sweep is shown and ends it, then cleanup continues at
                ' SortieScan.
                MsgBox(ex.ToString)
            End Try

        End If

' Common exit for normal completion, Stop and early GoTo jumps. It hides the progress controls,
' clears Browsing and closes any UDP client still open.
SortieScan:
        verrou(False)
        BtStopBrowsing.BackColor = Color.FromArgb(64, 64, 64)
        Browsing = False
        BarOnLine.Visible = False
        BtStopBrowsing.Visible = False
        LabIP.Text = ""
        ' Only the interface node remains, so no device was added.
        If NodeTree.Nodes.Count = 1 Then MsgBox("No device detected")
        BoxReport.Text = ""
        clientTCP.Msg = ""
        ServeurTCP.Msg = ""
        Cursor = Cursors.Default
        If Not IsNothing(ClientUDP) Then
            ClientUDP.Close()
            ClientUDP = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Returns an image index for an EtherNet/IP device: 1 when no error bit is seen, 2 or 3 when
    ''' error flags are set, 0 when the query fails, and 6 for an unrecognised model prefix. The
    ''' model must be at least two characters long, or Substring throws.
    ''' </summary>
    Private Function GetEipStatus(ipAddr As String, model As String) As Integer
        Dim Status As Integer
        Dim cmd As String = String.Empty

        Select Case model.Substring(0, 2)
            Case "NJ", "NX"
                Status = 1
                ' Reads "_ErrSta" through SendEIP, which leaves the reply in Recv. Bits &H20 or
                ' &H40 of byte 46 give 2, and &H80 gives 3 because it is checked last. For
                ' example, &HA0 ends at 3.
                cmd = "4C059107" & TxtToHex("_ErrSta") & "000100"
                If Not SendEIP(ipAddr, cmd, False) Then Return 0
                If Recv.Count > 46 Then
                    If Recv(46) And &H20 Or Recv(46) And &H40 Then Status = 2
                    If Recv(46) And &H80 Then Status = 3
                End If

            Case "CJ"
                Status = 1
                ' The reply is read from Reply as hex text. Offset 128 is 64 bytes in, and the
                ' length test guarantees at least 8 characters remain for Substring(4, 4).
                cmd = "4D0321000504240100000000008000000100800007000000000000FF0601"
                If Not SendEIP(ipAddr, cmd, False) Then Return 0
                If Reply.Length > 135 Then
                    ReponseFINS = Reply.Substring(128)
                    ' Four hex digits make a 16-bit value. For example, "00C0" sets both &H40 and
                    ' &H80, and the later test leaves Status at 3.
                    Dim veriv As Integer = Val("&h" & ReponseFINS.Substring(4, 4))
                    If veriv And &H40 Then Status = 2
                    If veriv And &H80 Then Status = 3
                End If
            ' These model prefixes get status 1 without any query.
            Case "NS", "FQ", "FH", "CP", "NA", "S8"
                Status = 1
            Case Else
                Status = 6
        End Select

        Return Status

    End Function


End Class
