''' <summary>
''' Tests the Modbus tab in three roles: as a client of the device on port 502, as a server queried
''' through a TcpClient, and against a TcpListener on 1502 that answers with a wrong transaction ID.
''' OuvrirModbus shows registers 0 to 19, ten per grid row, so register 7 is DgReg(7, 0) and
''' register 12 is DgReg(2, 1). Envoyer sends through the form's button and returns the log up to
''' the reply. Echanger writes raw hex on a socket and returns the reply as hex.
''' </summary>
Public Class ModbusTests
    ''' <summary>Modbus tab; the grid shows registers 0 to 19 (rows 0 and 1).</summary>
    Private Function OuvrirModbus() As Form1
        Dim F = OpenForm()
        SelectTab(F, "Modbus")
        F.UnitID.Text = "01"
        F.StartAddress.Text = "0"
        F.Quantity.Text = "20"
        Return F
    End Function

    ''' <summary>Sends ListModbus with the button and returns the log up to the reply line.</summary>
    Private Function Envoyer(F As Form1, Requete As String) As String
        ' The length before the click lets Substring keep only this exchange.
        Dim Avant As Integer = F.Editeur.TextLength
        F.ListModbus.Text = Requete
        F.Bt_SendMbus.PerformClick()
        ' The wait ends at the reply line's prefix; the further 100 ms lets the rest of that line
        ' be written.
        WaitFor(Function() F.Editeur.Text.Substring(Avant).Contains("-->: "))
        Pump(100)
        Return F.Editeur.Text.Substring(Avant)
    End Function

    Private Function Echanger(S As NetworkStream, Requete As String) As String
        ' Each two hex characters make one byte, e.g. "0001" gives 00 01; integer division drops
        ' an odd last character.
        Dim Octets = Enumerable.Range(0, Requete.Length \ 2).Select(Function(i) Convert.ToByte(Requete.Substring(2 * i, 2), 16)).ToArray()
        S.Write(Octets, 0, Octets.Length)
        ' 260 bytes holds the largest Modbus TCP frame: a 7-byte header and a 253-byte PDU.
        Dim Tampon(259) As Byte, N As Integer
        Assert.True(WaitFor(Function() S.DataAvailable))
        ' The form answers on its UI thread, so pumping lets the whole reply arrive before a
        ' single Read takes it.
        Pump(100)
        N = S.Read(Tampon, 0, Tampon.Length)
        Return String.Concat(Tampon.Take(N).Select(Function(b) b.ToString("X2")))
    End Function

    <Fact>
    Public Sub ClientWritesThenReadsARegister()
        Dim F = OuvrirModbus()
        Try
            Connect(F, 502)
            Dim Log = Envoyer(F, "010600050123")
            ' Transaction 0001, length 6, unit 01, function 06 writing 0123 to register 5: a write
            ' is answered with the request echoed.
            Assert.Contains("<--: 00 01 00 00 00 06 01 06 00 05 01 23 ", Log)
            Assert.Contains("-->: 00 01 00 00 00 06 01 06 00 05 01 23 ", Log)
            Log = Envoyer(F, "010300050001")
            ' The second send uses transaction 0002. The read reply has byte count 02 and the
            ' value 0123 written before.
            Assert.Contains("-->: 00 02 00 00 00 05 01 03 02 01 23 ", Log)
            Assert.DoesNotContain("[!]", F.Editeur.Text)
            Assert.Contains("010300050001", F.ListModbus.Items.Cast(Of String))
            Assert.Contains("010600050123", F.ListModbus.Items.Cast(Of String))
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub ServerAnswersFromItsTablesAndShowsThem()
        Dim F = OuvrirModbus()
        Try
            Connect(F, 502, Server:=True)
            F.BtFill.PerformClick()
            ' After BtFill, register 7 holds 0007, which the later reads rely on.
            Assert.Equal("0007", F.DgReg(7, 0).Value)
            Using C As New TcpClient()
                C.Connect(F.ListInterface.Text, 502)
                Dim S = C.GetStream()
                Assert.Equal("000100000006010600050123", Echanger(S, "000100000006010600050123"))
                Assert.Equal("0123", F.DgReg(5, 0).Value)
                ' Reading two registers from 5 gives byte count 04, then 0123 from the write and
                ' 0006 from the fill.
                Assert.Equal("000200000007010304012300" & "06", Echanger(S, "000200000006010300050002"))
                ' 16-bit addresses from 8000 up: read as 32768.., over FFFF refused with exception 02
                Assert.Equal("0003000000050103028000", Echanger(S, "000300000006010380000001"))
                ' FFF0 plus 0x20 registers is 0x10010, past FFFF. The server answers function 83
                ' (03 with the top bit set) and exception code 02.
                Assert.Equal("000400000003018302", Echanger(S, "0004000000060103FFF00020"))
            End Using
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub MonitorFillsTheGridAndFollowsAChange()
        Dim F = OuvrirModbus()
        Try
            Connect(F, 502)
            F.OptionModbus.Checked = True
            F.CheckBoxMonitor.Checked = True
            Assert.Equal("Stop", F.CheckBoxMonitor.Text)
            ' The monitor polls on its own, so the grid fills with no send from the test.
            Assert.True(WaitFor(Function() "0007".Equals(F.DgReg(7, 0).Value)))
            Dim Valeur As String = New Random().Next(&H1000, &HFFFF).ToString("X4")
            ' Register 0x0C is 12, so the new value shows in row 1, column 2.
            Envoyer(F, "0106000C" & Valeur)
            Assert.True(WaitFor(Function() Valeur.Equals(F.DgReg(2, 1).Value)))
            ' F00D is the monitor's transaction ID, and its polls must not reach the log.
            Assert.DoesNotContain("F0 0D", F.Editeur.Text)
            F.CheckBoxMonitor.Checked = False
            Assert.False(F.TimMonitorMdb.Enabled)
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub ReplyWithAnotherTransactionIdIsReported()
        Dim F = OuvrirModbus()
        ' The listener starts before BtStart, so the form's connect is accepted; AcceptTcpClient
        ' blocks until it is.
        Dim Serveur As New TcpListener(IPAddress.Parse(F.ListInterface.Text), 1502)
        Serveur.Start()
        Try
            F.SelectionTCP.Checked = True
            F.BoxRemoteIP.Text = F.ListInterface.Text
            F.BoxRemotePort.Text = "1502"
            F.BtStart.PerformClick()
            Using C = Serveur.AcceptTcpClient()
                Assert.True(WaitFor(Function() F.BtStart.Text = "Stop"))
                F.BoxTransID.Text = "F00C"
                F.ListModbus.Text = "010300000001"
                F.Bt_SendMbus.PerformClick()
                Dim S = C.GetStream(), Requete(11) As Byte
                ' The 12 bytes are the 7-byte header plus function 03, address and quantity.
                Assert.True(WaitFor(Function() C.Available >= 12))
                S.Read(Requete, 0, 12)
                ' F00D is kept for the monitor, so the next ID after F00C is F00E
                Assert.Equal({&HF0, &HE}, Requete.Take(2).ToArray())
                ' The reply carries transaction 0001 instead of F00E, which the form must report.
                S.Write({0, 1, 0, 0, 0, 5, 1, 3, 2, 0, 0}, 0, 11)
                Assert.True(WaitFor(Function() F.Editeur.Text.Contains("[!]: Transaction ID error: 0001")))
            End Using
        Finally
            CloseForm(F)
            Serveur.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub RefusedFunctionShowsTheExceptionText()
        Dim F = OuvrirModbus()
        Try
            Connect(F, 502)
            Assert.Contains("[!]: Exception Error: Illegal Function", Envoyer(F, "0107"))
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub CyclicSendAtTwentyMsKeepsRunningThenStops()
        Dim F = OuvrirModbus()
        Try
            Connect(F, 502)
            F.ListModbus.Text = "010300010001"
            F.CycleMdb.Text = "20"
            ' BoxTransID is increased on each send, so it serves as a send counter.
            Dim Depart As Integer = CInt("&h" & F.BoxTransID.Text)
            F.OptionMdbSendCycle.Checked = True
            Pump(5000)
            ' At 20 ms over 5 s, more than 20 sends is a loose lower bound that still fails if the
            ' cycle stalls.
            Assert.True(CInt("&h" & F.BoxTransID.Text) - Depart > 20, F.BoxTransID.Text)
            CycleRepeatsThenStops(F.OptionMdbSendCycle, Function() CInt("&h" & F.BoxTransID.Text))
        Finally
            CloseForm(F)
        End Try
    End Sub
End Class
