Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' ------------------------------ Network : sondes des appareils et arbre -------------------------------

    ''' <summary>
    ''' FINS probe of Device(i): CONTROLLER DATA READ (05 01, data 00) by UDP. No reply leaves FINS
    ''' False and Model "". A FINS reply sets FINS, Statut from the end-code flags, and Model to
    ''' the model text, or "Unknown" when the end code, MRC/SRC or the text do not fit.
    ''' </summary>
    Private Sub CheckFins(i As Integer)
        Dim R() As Byte = FinsUdp(Device(i).IPaddr, "050100")
        Device(i).FINS = FinsEndCode(R) <> ""
        Device(i).Model = ""
        If Not Device(i).FINS Then Exit Sub
        Device(i).Model = "Unknown"
        If FinsEndCode(R) = "0000" AndAlso R(10) = 5 AndAlso R(11) = 1 AndAlso R.Length >= 34 Then
            Dim Modele As String = Encoding.ASCII.GetString(R, 14, 20).Trim(" "c, ChrW(0))
            If Modele.Length >= 2 Then Device(i).Model = Modele
        End If
        ' Fatal (0x80 of byte 13) is tested last so it wins over non-fatal (0x40).
        Device(i).Statut = 1
        If R(13) And &H40 Then Device(i).Statut = 2
        If R(13) And &H80 Then Device(i).Statut = 3
    End Sub

    ''' <summary>
    ''' Adds the "FINS" child of the device node MyNode (Name = IP): node address, CPU Bus Units
    ''' (05 01 01), controller status (06 01). The status details and the error log (21 02) go to
    ''' the editor. An end code other than 0000 is shown with its FINS text.
    ''' </summary>
    Private Sub AddFins(MyNode As Integer)
        Dim Racine As TreeNode = NodeTree.Nodes(MyNode)
        Dim ip As String = Racine.Name
        Dim Fins As TreeNode = Racine.Nodes.Add("FINS", "FINS", 5, 5)
        Dim R() As Byte
        Dim Code, Nom As String
        Dim n, k As Integer

        Load_Model()
        Fins.Nodes.Add("Node address: " & IPAddress.Parse(ip).GetAddressBytes(3))

        ' CPU Bus Units 0-15: one word each from byte 14, bit 15 = present, bits 0-14 = model ID.
        R = FinsUdp(ip, "050101")
        Code = FinsEndCode(R)
        If Code = "0000" AndAlso R.Length > 80 Then
            For n = 0 To 15
                If R(14 + 2 * n) And &H80 Then
                    Code = R(14 + 2 * n).ToString("X2") & R(15 + 2 * n).ToString("X2")
                    Nom = "Unknown (" & Code & ")"
                    ' M is not sorted by code, so it is searched from end to end.
                    For k = 1 To 410
                        If M(k).Code = Code Then Nom = M(k).msg : Exit For
                    Next
                    Fins.Nodes.Add("Unit #" & n & ": " & Nom)
                End If
            Next
            ' Inner board: taken from the word that follows the 16 unit words; 0000 shows nothing.
            Nom = Model_INB(R(46).ToString("X2") & R(47).ToString("X2"))
            If Nom <> "" Then Fins.Nodes.Add("Inner board: " & Nom)
            Fins.Nodes.Add("Racks: " & (R(80) And &HF))
        ElseIf Code <> "" Then
            Fins.Nodes.Add("Units: [" & Code & "] " & FinsErMsg(Code))
        End If

        ' Controller status: status byte 14, mode byte 15, fatal and non-fatal words 16-19.
        R = FinsUdp(ip, "0601")
        Code = FinsEndCode(R)
        Editeur.AppendText(Racine.Text & vbCrLf)
        If Code = "0000" AndAlso R.Length >= 20 Then
            Nom = Choose(R(15) \ 2 + 1, "PROGRAM", "MONITOR", "RUN") & " mode, " & If(R(14) = 1, "Run", If(R(14) = &H80, "Standby", "Stop"))
            Fins.Nodes.Add("Status: " & Nom)
            Editeur.AppendText(String.Format("{0,-60}{1}", "FINS controller status", Nom) & vbCrLf)
            ReponseFINS = arByteToHex(R).Substring(20)
            Check0601Error(ReponseFINS.Substring(12, 8))
        Else
            Nom = If(Code = "", "No response", "[" & Code & "] " & FinsErMsg(Code))
            Fins.Nodes.Add("Status: " & Nom)
            Editeur.AppendText(String.Format("{0,-60}{1}", "FINS controller status", Nom) & vbCrLf)
        End If

        ' Error log, first 20 records: 10 bytes each from byte 20 (code, detail, min sec day hour
        ' year month in BCD).
        R = FinsUdp(ip, "210200000014")
        Code = FinsEndCode(R)
        If Code = "0000" AndAlso R.Length >= 20 Then
            Editeur.AppendText(String.Format("{0,-60}{1}", "FINS error log", R(18) * 256 + R(19) & " record(s)") & vbCrLf)
            For n = 20 To R.Length - 10 Step 10
                Code = R(n).ToString("X2") & R(n + 1).ToString("X2")
                Nom = "Unknown error"
                For k = 0 To 415
                    If ErrorLog(k).Code = Code Then Nom = ErrorLog(k).msg : Exit For
                Next
                Editeur.AppendText(String.Format("{0,74}{1}", "20" & R(n + 8).ToString("X2") & "/" & R(n + 9).ToString("X2") & "/" & R(n + 6).ToString("X2") & " " &
                    R(n + 7).ToString("X2") & ":" & R(n + 4).ToString("X2") & ":" & R(n + 5).ToString("X2") & " " & Code & " - ", Nom) & vbCrLf)
            Next
        ElseIf Code <> "" Then
            Editeur.AppendText(String.Format("{0,-60}{1}", "FINS error log", "[" & Code & "] " & FinsErMsg(Code)) & vbCrLf)
        End If
    End Sub

    ''' <summary>
    ''' Sends one FINS command (MRC SRC data, in hex) by UDP to ip:9600 from its own short-lived
    ''' client and returns the reply, or Nothing on timeout or error. DNA/SNA 00, DA1 = last octet
    ''' of ip, SA1 = last octet of the selected interface.
    ''' </summary>
    Private Function FinsUdp(ip As String, cmd As String) As Byte()
        Dim Udp As New UdpClient
        Try
            Dim Distant As New IPEndPoint(IPAddress.Parse(ip), 9600)
            Dim Trame() As Byte = TxtToarByte("80000200" & Distant.Address.GetAddressBytes(3).ToString("X2") & "0000" &
                                               IPAddress.Parse(ListInterface.Text).GetAddressBytes(3).ToString("X2") & "0001" & cmd)
            Udp.Client.ReceiveTimeout = Val(BoxTimeout.Text)
            Udp.Send(Trame, Trame.Length, Distant)
            Return Udp.Receive(Distant)
        Catch ex As Exception
            Return Nothing
        Finally
            Udp.Close()
        End Try
    End Function

    ''' <summary>Masked end code of a FINS reply ("0000" = normal), or "" when R is not a FINS reply.</summary>
    Private Function FinsEndCode(R() As Byte) As String
        If R Is Nothing OrElse R.Length < 14 OrElse (R(0) And &H40) = 0 Then Return ""
        Return (R(12) And &H7F).ToString("X2") & (R(13) And &H3F).ToString("X2")
    End Function

    ''' <summary>
    ''' Adds the "EIP" child of the device node MyNode: vendor, and for Omron NJ/NX/CJ controllers
    ''' (not NX- couplers) the tag list, the unit version (NJ/NX) and the controller status.
    ''' </summary>
    Private Sub AddEip(MyNode As Integer, prefix As String, VendorID As Integer)
        Dim ip As String = NodeTree.Nodes(MyNode).Name
        If Not NodeTree.Nodes(MyNode).Nodes.ContainsKey("EIP") Then NodeTree.Nodes(MyNode).Nodes.Add("EIP", "EtherNet/IP", 5, 5)
        Dim Eip As TreeNode = NodeTree.Nodes(MyNode).Nodes("EIP")
        Eip.Nodes.Add("Vendor: " & GetVendorCIP(VendorID) & " (" & VendorID & ")")
        If VendorID <> 47 OrElse prefix = "NX-" OrElse Not {"NJ", "NX", "CJ"}.Contains(Strings.Left(prefix, 2)) Then Exit Sub
        Try
            ' Explore_Tags pairs each tag with Nodes(i - 1), so the node must be empty here.
            Eip.Nodes.Add("TagNameServer", "Tag Name Server")
            Explore_Tags(ip, prefix, ip & "\EIP")
            If prefix.StartsWith("NJ") Or prefix.StartsWith("NX") Then Get_NJNX_UnitVersion(ip, ip & "\EIP")
            AddTreeEntry(ip & "\EIP", "Status", Read_EIPstatus(ip, prefix))
        Catch ex As Exception
        End Try
        ' Read_EIPstatus keeps the session when a request of its chain fails.
        CloseCIP()
    End Sub

    ''' <summary>
    ''' Adds or updates the leaf named label under the node that key names: Name keys from the
    ''' root separated by "\" (e.g. "10.0.0.1\EIP"). Text "label: value", Tag value. An unknown
    ''' key adds nothing.
    ''' </summary>
    Private Sub AddTreeEntry(key As String, label As String, value As String)
        Dim Noeuds As TreeNodeCollection = NodeTree.Nodes
        For Each Nom As String In key.Split("\"c)
            If Not Noeuds.ContainsKey(Nom) Then Exit Sub
            Noeuds = Noeuds(Nom).Nodes
        Next
        If Not Noeuds.ContainsKey(label) Then Noeuds.Add(label, "")
        Noeuds(label).Text = label.TrimEnd(":"c, " "c) & ": " & value
        Noeuds(label).Tag = value
    End Sub

    ''' <summary>
    ''' Modbus/TCP probe (port 502): Read Device Identification (2B/0E, basic). Returns vendor and
    ''' product code, "Modbus/TCP device" for any other Modbus reply, "" when nothing answers.
    ''' </summary>
    Private Function ExploreModbus(ip As String) As String
        Dim Nom As String = ""
        Try
            If clientTCP.Connected Then CloseCIP()
            probleme = False
            clientTCP.SubconnexionAuServeur(ip, 502, 0)
            Do
                Application.DoEvents()
            Loop Until clientTCP.Connected Or probleme
            If Not probleme Then
                ReDim Recv(0)
                ReplyOk = False
                TimeOut.Enabled = True
                clientTCP.SendBin(TxtToarByte("000100000005012B0E0100"))
                Do
                    Application.DoEvents()
                Loop Until ReplyOk Or probleme
                If Not probleme AndAlso Recv.Length >= 9 AndAlso Recv(0) = 0 AndAlso Recv(1) = 1 AndAlso Recv(2) = 0 AndAlso Recv(3) = 0 Then
                    Nom = "Modbus/TCP device"
                    If Recv(7) = &H2B AndAlso Recv(8) = &HE Then
                        ' Objects (id, length, text) from byte 14; 0 = vendor name, 1 = product code.
                        Dim Texte As String = ""
                        Dim k As Integer = 14
                        For n As Integer = 1 To Recv(13)
                            If Recv(k) <= 1 Then Texte &= " " & Encoding.ASCII.GetString(Recv, k + 2, Recv(k + 1))
                            k += 2 + Recv(k + 1)
                        Next
                        If Texte.Trim <> "" Then Nom = Texte.Trim
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
        TimeOut.Enabled = False
        clientTCP.SubDeconnexionDuServeur()
        Return Nom
    End Function

    ''' <summary>
    ''' NetBIOS node status (UDP 137, name "*"): returns the first unique name with suffix 00, or
    ''' the first name; "" when nothing answers.
    ''' </summary>
    Private Function CheckNB(ip As String) As String
        Dim Udp As New UdpClient
        Try
            Dim Distant As New IPEndPoint(IPAddress.Parse(ip), 137)
            Dim Trame() As Byte = TxtToarByte("A2B10000000100000000000020434B" & Replace(Space(30), " ", "41") & "0000210001")
            Udp.Client.ReceiveTimeout = Val(BoxTimeout.Text)
            Udp.Send(Trame, Trame.Length, Distant)
            Dim R() As Byte = Udp.Receive(Distant)
            If R(0) <> &HA2 OrElse R(1) <> &HB1 OrElse (R(2) And &H80) = 0 OrElse R(6) * 256 + R(7) = 0 Then Return ""
            ' The answer name is a 2-byte pointer or 34 bytes; then type, class, TTL, length (10).
            Dim p As Integer = If((R(12) And &HC0) = &HC0, 14, 46)
            Dim Nom As String = ""
            For n As Integer = 0 To R(p + 10) - 1
                Dim e As Integer = p + 11 + 18 * n
                Dim Unique00 As Boolean = R(e + 15) = 0 AndAlso (R(e + 16) And &H80) = 0
                If n = 0 Or Unique00 Then Nom = Encoding.ASCII.GetString(R, e, 15).Trim(" "c, ChrW(0))
                If Unique00 Then Exit For
            Next
            Return Nom
        Catch ex As Exception
            Return ""
        Finally
            Udp.Close()
        End Try
    End Function

    ''' <summary>Stop Browsing: Bt_Browse sees it at its next check and cleans up.</summary>
    Private Sub BtStopBrowsing_Click(sender As Object, e As EventArgs) Handles BtStopBrowsing.Click
        Browsing = False
    End Sub

    ''' <summary>
    ''' Tree menu: on a tag leaf (under TagNameServer) reads the tag into the editor; on a device
    ''' node or one of its children opens the FINS, CIP or Modbus tab with the device IP.
    ''' </summary>
    Private Sub CMS_Click(sender As Object, e As EventArgs) Handles CMS.Click
        CMS.Close()
        Dim Noeud As TreeNode = NodeTree.SelectedNode
        If Browsing OrElse Noeud Is Nothing Then Exit Sub
        Dim Racine As TreeNode = Noeud
        Do While Racine.Parent IsNot Nothing
            Racine = Racine.Parent
        Loop
        ' Node 0 is the PC.
        If Racine.Index = 0 Then Exit Sub

        If Noeud.Parent IsNot Nothing AndAlso Noeud.Parent.Name = "TagNameServer" Then
            Cursor = Cursors.WaitCursor
            Read_Tag(Racine.Name, Noeud.Text)
            Cursor = Cursors.Default
            Exit Sub
        End If

        ' The protocol child on the way to the node, or for the device node its first one.
        Dim Proto As TreeNode = Noeud
        Do While Proto.Level > 1
            Proto = Proto.Parent
        Loop
        If Proto.Level = 0 Then Proto = Racine.Nodes.Cast(Of TreeNode).FirstOrDefault(Function(N) {"FINS", "EIP", "Modbus"}.Contains(N.Name))
        If Proto Is Nothing Then Exit Sub
        ' TabC_Selected fills BoxRemoteIP from the setting of the tab it opens.
        Select Case Proto.Name
            Case "FINS"
                My.Settings.RemoteIPAddressFINS = Racine.Name
                TabC.SelectedTab = TabC.TabPages("FINS")
            Case "EIP"
                My.Settings.RemoteIPAddressCIP = Racine.Name
                TabC.SelectedTab = TabC.TabPages("CIP")
            Case "Modbus"
                My.Settings.RemoteIPAddressModbus = Racine.Name
                TabC.SelectedTab = TabC.TabPages("Modbus")
        End Select
    End Sub

End Class
