Public Class StartTests
    <Fact>
    Public Sub WindowOpensWithSevenTabsAndSavedRequests()
        Dim F = OpenForm()
        Try
            Assert.Equal({"Network", "CIP", "MsgService", "FINS", "Modbus", "Terminal", "Booster"},
                         F.TabC.TabPages.Cast(Of TabPage).Select(Function(p) p.Name).ToArray())
            Assert.Equal(Com_TCP_Client_Serveur.My.MySettings.Default.Fins0, F.ListFINS.Items(0))
            Assert.NotEqual("", F.ListFINS.Items(0))
            Assert.Equal(5, F.ListModbus.Items.Count)
            Assert.Equal(Com_TCP_Client_Serveur.My.MySettings.Default.Modbus0, F.ListModbus.Items(0))
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub SettingsSurviveARestart()
        Dim F = OpenForm()
        SelectTab(F, "Modbus")
        F.ListModbus.Items(1) = "010300050001"
        CloseForm(F)
        F = OpenForm()
        Try
            Assert.Equal("010300050001", F.ListModbus.Items(1))
            Assert.NotEqual("", F.ListFINS.Items(0))
        Finally
            CloseForm(F)
        End Try
    End Sub
End Class

Public Class ConnectionTests
    <Fact>
    Public Sub TcpClientConnectsAndStops()
        Dim F = OpenForm()
        Try
            SelectTab(F, "Terminal")
            Connect(F, 8000)
            Assert.Contains("Connected", F.BoxReport.Text)
            F.BtStart.PerformClick()
            Assert.True(WaitFor(Function() F.BtStart.Text = "Start"))
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub TcpClientRefusedEndsTheWait()
        Dim F = OpenForm()
        Try
            SelectTab(F, "Terminal")
            F.SelectionTCP.Checked = True
            F.SelectionClient.Checked = True
            F.BoxRemoteIP.Text = StubIP
            F.BoxRemotePort.Text = "8009"
            F.BoxLocalPort.Text = "8009"
            F.BtStart.PerformClick()
            Assert.True(WaitFor(Function() F.BoxReport.Text.Contains("ERROR"), 3000), F.BoxReport.Text)
            Assert.Equal("Start", F.BtStart.Text)
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub TcpServerAcceptsAClient()
        Dim F = OpenForm()
        Try
            SelectTab(F, "Terminal")
            F.BoxLocalPort.Text = "8100"
            Connect(F, 8000, Server:=True)
            Using C As New TcpClient()
                C.Connect(F.ListInterface.Text, 8100)
                Assert.True(WaitFor(Function() F.BoxRemotePort.Text = CType(C.Client.LocalEndPoint, IPEndPoint).Port.ToString))
            End Using
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub UdpOpensThePort()
        Dim F = OpenForm()
        Try
            SelectTab(F, "Terminal")
            F.BoxLocalPort.Text = "8001"
            Connect(F, 8000, Udp:=True)
            Assert.Contains("Opening UDP port 8001", F.BoxReport.Text)
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub PingShowsGreenForTheStandInAndRedWhereNothingAnswers()
        Dim F = OpenForm()
        Try
            F.BoxRemoteIP.Text = StubIP
            Clic(F.LabPing)
            Assert.Equal(Drawing.Color.GreenYellow, F.LabPing.ForeColor)
            F.BoxRemoteIP.Text = StubIP.Substring(0, StubIP.LastIndexOf("."c) + 1) & "9"
            Clic(F.LabPing)
            Assert.Equal(Drawing.Color.Red, F.LabPing.ForeColor)
        Finally
            CloseForm(F)
        End Try
    End Sub
End Class
