Public Class NetworkTests
    ''' <summary>Texts of the children of a node.</summary>
    Private Shared Function Textes(N As TreeNode) As String()
        Return N.Nodes.Cast(Of TreeNode).Select(Function(c) c.Text).ToArray()
    End Function

    ''' <summary>Browse (remote or local) and return when Bt_Browse_Click has ended.</summary>
    Private Shared Sub Browse(F As Form1, Remote As Boolean, Optional IPmin As String = "", Optional IPmax As String = "")
        If Remote Then F.OptionRemote.Checked = True Else F.OptionLocal.Checked = True
        If Remote Then
            F.BoxIP0.Text = "10" : F.BoxIP1.Text = "123" : F.BoxIP2.Text = "0"
            F.IPmin.Text = IPmin : F.IPmax.Text = IPmax
        End If
        F.BoxTimeout.Text = "500"
        F.Bt_Browse.PerformClick()
        Pump(100)
    End Sub

    ''' <summary>A device on this side of the link: answers each datagram to Local with
    ''' Repondre(request), on a background thread, until it is closed.</summary>
    Private Shared Function Appareil(Local As IPEndPoint, Repondre As Func(Of Byte(), Byte())) As UdpClient
        Dim U As New UdpClient(Local)
        Dim Fil As New Thread(Sub()
                                  Try
                                      Do
                                          Dim De As New IPEndPoint(IPAddress.Any, 0)
                                          Dim R = Repondre(U.Receive(De))
                                          U.Send(R, R.Length, De)
                                      Loop
                                  Catch ex As Exception
                                  End Try
                              End Sub) With {.IsBackground = True}
        Fil.Start()
        Return U
    End Function

    ''' <summary>A FINS node at the program's own address: each command is answered with its MRC/SRC
    ''' followed by what Donnees gives for it (end code, data).</summary>
    Private Shared Function NoeudFins(IP As String, Donnees As Func(Of Byte(), Byte())) As UdpClient
        Return Appareil(New IPEndPoint(IPAddress.Parse(IP), 9600),
                        Function(C) New Byte() {&HC0, 0, 2, C(6), C(7), C(8), C(3), C(4), C(5), C(9), C(10), C(11)}.Concat(Donnees(C)).ToArray())
    End Function

    ''' <summary>The tree menu's Click, as a click on the menu raises it.</summary>
    Private Shared Sub ClickMenu(F As Form1)
        Clic(F.CMS)
    End Sub

    <Fact>
    Public Sub LocalBrowseListsTheStandIn()
        Dim F = OpenForm()
        Try
            Browse(F, Remote:=False)
            Dim Dev = F.NodeTree.Nodes(StubIP)
            Assert.NotNull(Dev)
            Assert.Equal(StubIP & ": NJ501-1500", Dev.Text)
            Assert.Contains("Unit #0: CJ1W-SCU21", Textes(Dev.Nodes("FINS")))
            Assert.Contains("Status: RUN mode, Run", Textes(Dev.Nodes("FINS")))
            Dim Eip = Dev.Nodes("EIP")
            Assert.Equal({"Vendor: Omron (47)", "Tag Name Server", "Unit Version: 1.10", "Status: Ok"}, Textes(Eip))
            Assert.Contains("Counter", Textes(Eip.Nodes("TagNameServer")))
            Assert.DoesNotContain("_ErrSta", Textes(Eip.Nodes("TagNameServer")))
            Assert.Contains("00F7 - Battery Low", F.Editeur.Text)
            Assert.False(F.BtStopBrowsing.Visible)
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub RemoteScanListsTheStandIn()
        Dim F = OpenForm()
        Try
            Browse(F, Remote:=True, IPmin:="2", IPmax:="3")
            Assert.Equal(2, F.NodeTree.Nodes.Count)
            Dim Dev = F.NodeTree.Nodes(StubIP)
            Assert.Equal(StubIP & ": NJ501-1500", Dev.Text)
            Assert.Equal({"FINS", "EtherNet/IP", "Modbus"}, Textes(Dev))
            Assert.Contains("Tag Name Server", Textes(Dev.Nodes("EIP")))
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub StopBrowsingEndsTheRemoteScan()
        Dim F = OpenForm()
        Dim Vus As New List(Of String)
        Dim T As New System.Windows.Forms.Timer With {.Interval = 20}
        AddHandler T.Tick, Sub()
                               Vus.Add(F.LabIP.Text)
                               If F.LabIP.Text = "Scanning 10.123.0.4" Then F.BtStopBrowsing.PerformClick()
                           End Sub
        Try
            T.Start()
            Browse(F, Remote:=True, IPmin:="2", IPmax:="30")
            T.Stop()
            Assert.Contains("Scanning 10.123.0.4", Vus)
            Assert.DoesNotContain("Scanning 10.123.0.5", Vus)
            Assert.False(F.BtStopBrowsing.Visible)
            Assert.Equal("", F.LabIP.Text)
        Finally
            T.Dispose()
            CloseForm(F)
        End Try
    End Sub

    ''' <summary>A node that answers FINS with an end code: the code reaches the tree and the node stays unnamed.</summary>
    <Fact>
    Public Sub FinsEndCodeReachesTheTree()
        Dim F = OpenForm()
        ' A FINS node that supports no command: it answers each one with end code 0401.
        Dim Noeud = NoeudFins(F.ListInterface.Text, Function(C) New Byte() {4, 1})
        Try
            Dim Dernier = F.ListInterface.Text.Split("."c)(3)
            Browse(F, Remote:=True, IPmin:=Dernier, IPmax:=Dernier)
            Dim Dev = F.NodeTree.Nodes(F.ListInterface.Text)
            Assert.Equal(F.ListInterface.Text & ": unknown", Dev.Text)
            Assert.Contains("Units: [0401]", Textes(Dev.Nodes("FINS"))(1))
            Assert.Contains("Status: [0401]", Textes(Dev.Nodes("FINS"))(2))
        Finally
            Noeud.Close()
            CloseForm(F)
        End Try
    End Sub

    ''' <summary>Controller status (06 01) with the top bit of the fatal and of the non-fatal word set.</summary>
    <Fact>
    Public Sub FinsStatusWordsWithTheirTopBitAreDecoded()
        Dim F = OpenForm()
        ' Run mode; fatal 8000 (memory error), non-fatal 8010 (battery error); other commands 0401.
        Dim Noeud = NoeudFins(F.ListInterface.Text, Function(C) If(C(10) = 6 AndAlso C(11) = 1, New Byte() {0, 0, 1, 4, &H80, 0, &H80, &H10, 0, 0}, New Byte() {4, 1}))
        Try
            Dim Dernier = F.ListInterface.Text.Split("."c)(3)
            Browse(F, Remote:=True, IPmin:=Dernier, IPmax:=Dernier)
            Assert.Contains("Status: RUN mode, Run", Textes(F.NodeTree.Nodes(F.ListInterface.Text).Nodes("FINS")))
            Assert.Contains("Fatal error - memory error", F.Editeur.Text)
            Assert.Contains("Non Fatal error - Battery error", F.Editeur.Text)
        Finally
            Noeud.Close()
            CloseForm(F)
        End Try
    End Sub

    ''' <summary>A device that answers only ListIdentity (broadcast), with status 0134: bit 8, a minor
    ''' recoverable fault, gives the warning icon.</summary>
    <Fact>
    Public Sub ListIdentityStatusSetsTheDeviceIcon()
        Dim F = OpenForm()
        Dim EIP = Appareil(New IPEndPoint(IPAddress.Any, 44818),
                           Function(C)
                               ' Header (command 63), item 000C: vendor at 48, status at 56, name from 62.
                               Dim R(69) As Byte
                               R(0) = &H63 : R(2) = 46 : R(24) = 1 : R(26) = &HC : R(28) = 40
                               R(48) = 47 : R(56) = &H34 : R(57) = 1 : R(62) = 7
                               Text.Encoding.ASCII.GetBytes("FH-1050").CopyTo(R, 63)
                               Return R
                           End Function)
        Try
            Browse(F, Remote:=False)
            Dim Dev = F.NodeTree.Nodes(F.ListInterface.Text)
            Assert.Equal(F.ListInterface.Text & ": FH-1050", Dev.Text)
            Assert.Equal(2, Dev.ImageIndex)
        Finally
            EIP.Close()
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub TreeMenuOpensTheFinsTabWithTheDeviceIP()
        Dim F = OpenForm()
        Try
            Dim Dev = F.NodeTree.Nodes.Add(StubIP, StubIP & ": NJ501-1500")
            Dev.Nodes.Add("FINS", "FINS").Nodes.Add("Node address: 2")
            Dev.Nodes.Add("EIP", "EtherNet/IP")
            F.NodeTree.SelectedNode = Dev.Nodes("FINS").Nodes(0)
            ClickMenu(F)
            Assert.Equal("FINS", F.TabC.SelectedTab.Name)
            Assert.Equal(StubIP, F.BoxRemoteIP.Text)
            Assert.Equal(StubIP.Split("."c)(3), F.DA1.Tag)
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub TreeMenuOnATagReadsItIntoTheEditor()
        Dim F = OpenForm()
        Try
            Dim Tags = F.NodeTree.Nodes.Add(StubIP, StubIP & ": NJ501-1500").Nodes.Add("EIP", "EtherNet/IP").Nodes.Add("TagNameServer", "Tag Name Server")
            F.NodeTree.SelectedNode = Tags.Nodes.Add("Counter")
            ClickMenu(F)
            Assert.Equal("Network", F.TabC.SelectedTab.Name)
            Assert.Contains("Tag  : Counter" & vbCrLf & "Type : ", F.Editeur.Text)
            Assert.Contains("value: 04D2 ", F.Editeur.Text)
            ' A TIME value of 18 hours, in nanoseconds
            F.NodeTree.SelectedNode = Tags.Nodes.Add("PowerOnTime")
            ClickMenu(F)
            Assert.Contains("value: 0d18h0m0s0.000 ", F.Editeur.Text)
        Finally
            CloseForm(F)
        End Try
    End Sub
End Class
