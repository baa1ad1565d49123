''' <summary>
''' Checks the main window against its saved settings and its network modes. Most tests open a fresh
''' form and close it in a Finally block, so a failed assertion does not leave a window open for the
''' next test. The start tests read the tab order and the FINS and Modbus request lists, then change
''' a Modbus entry and reopen the form to see that the change persisted. The connection tests drive
''' the TCP client, the TCP server and UDP through the Terminal tab, polling form text with WaitFor
''' rather than sleeping. One test drives the server class directly to check the order of its error
''' events.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub WindowOpensWithSevenTabsAndSavedRequests()
        Dim F = OpenForm()
        Try
            Assert.Equal({"Network", "CIP", "MsgService", "FINS", "Modbus", "Terminal", "Booster"},
                         F.TabC.TabPages.Cast(Of TabPage).Select(Function(p) p.Name).ToArray())
            ' The first FINS entry must match the saved setting and must not be empty, which shows
            ' the list is filled from settings rather than left blank.
            Assert.Equal(Com_TCP_Client_Serveur.My.MySettings.Default.Fins0, F.ListFINS.Items(0))
            Assert.NotEqual("", F.ListFINS.Items(0))
            ' Five Modbus slots are expected; the restart test writes slot 1, which relies on this
            ' count.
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
        ' This close must come before the reopen, because the reopened form has to read slot 1
        ' back from the stored settings.
        CloseForm(F)
        F = OpenForm()
        Try
            Assert.Equal("010300050001", F.ListModbus.Items(1))
            ' Editing Modbus must not disturb the FINS list, which still loads non-empty after the
            ' restart.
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
            ' Clicking Start while connected stops the link, and the button text returning to
            ' Start shows that the stop finished.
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
            ' Port 8009 on the remote host is expected to refuse the connection. The test then
            ' needs an ERROR report within 3000 ms and the button back at Start, so the wait ends
            ' on refusal instead of hanging.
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
            ' A client that resets its connection leaves the server free for the next one.
            Using R As New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp) With {.LingerState = New LingerOption(True, 0)}
                R.Connect(F.ListInterface.Text, 8100)
                ' The server shows the peer's local port in BoxRemotePort, so a match proves this
                ' connection was accepted. Disposing a socket with zero linger then sends a reset
                ' instead of a normal close.
                Assert.True(WaitFor(Function() F.BoxRemotePort.Text = CType(R.LocalEndPoint, IPEndPoint).Port.ToString))
            End Using
            ' A second client must be accepted after the reset and have its own port shown; if
            ' not, the report text is printed.
            Using C As New TcpClient()
                C.Connect(F.ListInterface.Text, 8100)
                Assert.True(WaitFor(Function() F.BoxRemotePort.Text = CType(C.Client.LocalEndPoint, IPEndPoint).Port.ToString), F.BoxReport.Text)
            End Using
        Finally
            CloseForm(F)
        End Try
    End Sub

    ''' <summary>A reset leaves its error for the server's next tick; a call that fails before that tick
    ''' reports its own error at once, and the reset's still follows.</summary>
    <Fact>
    Public Sub ServerReportsAResetAfterAFailedCall()
        ' Drives the server class without a form. Only exception type names are collected, so the
        ' order of Erreur events can be compared.
        Dim S As New ComTCP.ClsServeurTCP()
        Dim Erreurs As New List(Of String)
        AddHandler S.Erreur, Sub(ex, Lieu) Erreurs.Add(ex.GetType().Name)
        Try
            Assert.True(S.SubDemarrerServeur("127.0.0.1", 8102))
            ' Nothing pumps messages until the failed call, so the tick cannot run before it.
            Dim Fin As Date = Now.AddSeconds(5)
            Using R As New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp) With {.LingerState = New LingerOption(True, 0)}
                R.Connect("127.0.0.1", 8102)
                ' Waits, up to the shared five-second deadline, for the server to flag the
                ' connection; Connected is compared as a string.
                Do Until S.Connected = "True" OrElse Now > Fin : Thread.Sleep(5) : Loop
            End Using
            ' Seeing Msg start with ERROR confirms the server noticed the reset before the failing
            ' call below.
            Do Until S.Msg.StartsWith("ERROR") OrElse Now > Fin : Thread.Sleep(5) : Loop
            ' "x" is not an address, and the test expects this call to raise FormatException at
            ' once. The SocketException from the reset must still follow, giving exactly two
            ' errors in that order.
            S.SubDemarrerServeur("x", 8102)
            Assert.True(WaitFor(Function() Erreurs.Count = 2, 2000), String.Join(", ", Erreurs))
            Assert.Equal({"FormatException", "SocketException"}, Erreurs)
        Finally
            ' Stopping the server in Finally frees port 8102, which the auto-reply test also
            ' binds.
            S.SubArreterServeur()
        End Try
    End Sub

    <Fact>
    Public Sub UdpOpensThePort()
        Dim F = OpenForm()
        Try
            SelectTab(F, "Terminal")
            F.BoxLocalPort.Text = "8001"
            Connect(F, 8000, Udp:=True)
            ' The report must name the local port 8001, not the remote port 8000 passed to
            ' Connect.
            Assert.Contains("Opening UDP port 8001", F.BoxReport.Text)
        Finally
            CloseForm(F)
        End Try
    End Sub

    ''' <summary>A datagram to a port where nothing listens comes back as port unreachable; the
    ''' program still receives the next datagram from there.</summary>
    <Fact>
    Public Sub UdpKeepsReceivingAfterAPortUnreachable()
        Dim F = OpenForm()
        Try
            SelectTab(F, "Terminal")
            F.BoxLocalPort.Text = "8003"
            ' Nothing is bound on 8004 yet, so sending AB there draws a port-unreachable reply
            ' back to 8003; Pump allows 500 ms for it to arrive.
            Connect(F, 8004, Udp:=True, Remote:=F.ListInterface.Text)
            F.ListTerm.Text = "AB"
            F.Bt_SendTerm.PerformClick()
            Pump(500)
            ' Binding 8004 now and sending XY (0x58, 0x59) from it checks that the form's UDP
            ' socket still receives after that error.
            Using Pair As New UdpClient(New IPEndPoint(IPAddress.Parse(F.ListInterface.Text), 8004))
                Pair.Send({&H58, &H59}, 2, New IPEndPoint(IPAddress.Parse(F.ListInterface.Text), 8003))
                Assert.True(WaitFor(Function() F.Editeur.Text.Contains("-->: XY")), F.Editeur.Text)
            End Using
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub TimeoutBoxFallsBackFromANegativeValue()
        Dim F = OpenForm()
        Try
            ' A negative timeout is replaced by 500 in both the box and the timer, and a value
            ' with a suffix such as 700ms still sets 700.
            F.BoxTimeout.Text = "-5"
            Assert.Equal("500", F.BoxTimeout.Text)
            Assert.Equal(500, F.TimeOut.Interval)
            F.BoxTimeout.Text = "700ms"
            Assert.Equal(700, F.TimeOut.Interval)
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub PingShowsGreenForTheStandInAndRedWhereNothingAnswers()
        Dim F = OpenForm()
        Try
            F.BoxRemoteIP.Text = StubIP
            ' The label turns GreenYellow when the remote IP answers a ping. Replacing the last
            ' octet with 9 (a.b.c.d becomes a.b.c.9) targets a host expected not to answer, which
            ' turns the label Red.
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
