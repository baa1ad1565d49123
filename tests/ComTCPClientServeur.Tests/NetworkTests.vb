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
        ' A FINS node on this side of the link that supports no command: it answers each one with
        ' its MRC/SRC and end code 0401.
        Dim Noeud As New UdpClient(New IPEndPoint(IPAddress.Parse(F.ListInterface.Text), 9600))
        Dim Fil As New Thread(Sub()
                                  Try
                                      Do
                                          Dim De As New IPEndPoint(IPAddress.Any, 0)
                                          Dim C = Noeud.Receive(De)
                                          Dim R As Byte() = {&HC0, 0, 2, C(6), C(7), C(8), C(3), C(4), C(5), C(9), C(10), C(11), 4, 1}
                                          Noeud.Send(R, R.Length, De)
                                      Loop
                                  Catch ex As Exception
                                  End Try
                              End Sub) With {.IsBackground = True}
        Fil.Start()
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
        Finally
            CloseForm(F)
        End Try
    End Sub
End Class
