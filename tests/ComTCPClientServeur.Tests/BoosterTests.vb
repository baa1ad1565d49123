Public Class BoosterTests
    ''' <summary>Teach "48454C4C4F" and wait for the taught response.</summary>
    Private Sub Teach(F As Form1)
        F.ListBooster.Text = "48454C4C4F"
        F.BtTeach.PerformClick()
        Assert.True(WaitFor(Function() F.RepBooster.Text <> ""), F.Editeur.Text)
    End Sub

    ''' <summary>
    ''' UDP peer on the program's side: answers request n (1 = the Teach) with Answer(n, request),
    ''' or not at all when it gives Nothing. Connects the form to it.
    ''' </summary>
    Private Function StartPeer(F As Form1, Answer As Func(Of Integer, Byte(), Byte())) As UdpClient
        Dim Peer As New UdpClient(New IPEndPoint(IPAddress.Parse(F.ListInterface.Text), 8200))
        Dim T As New Thread(Sub()
                                Dim N As Integer = 0
                                Try
                                    Do
                                        Dim Ep As IPEndPoint = Nothing
                                        Dim Req = Peer.Receive(Ep)
                                        N += 1
                                        Dim Rep = Answer(N, Req)
                                        If Rep IsNot Nothing Then Peer.Send(Rep, Rep.Length, Ep)
                                    Loop
                                Catch ex As Exception
                                End Try
                            End Sub)
        T.IsBackground = True
        T.Start()
        F.SelectionUDP.Checked = True
        F.BoxRemoteIP.Text = F.ListInterface.Text
        F.BoxRemotePort.Text = "8200"
        F.BoxLocalPort.Text = "8201"
        F.BtStart.PerformClick()
        Assert.True(WaitFor(Function() F.BtStart.Text = "Stop"))
        Return Peer
    End Function

    <Fact>
    Public Sub TeachThenBoostCountsRequestsAndResponses()
        Dim F = OpenForm()
        Try
            SelectTab(F, "Booster")
            Connect(F, 8000)
            Teach(F)
            Assert.Equal("48454C4C4F", F.RepBooster.Text)
            Assert.Equal("HELLO", F.BoostRepAscii.Text)
            F.BtBoost.Checked = True
            Pump(2500)
            F.BtBoost.Checked = False
            Dim Req = CInt(F.CptBoostReq.Text), Resp = CInt(F.CptBoostResp.Text)
            Assert.True(Req > 10, "requests: " & Req)
            Assert.InRange(Req - Resp, 0, 1)
            Assert.DoesNotContain("differs", F.Editeur.Text)
            Assert.Contains("[!]: Boost stopped", F.Editeur.Text)
            Pump(1200)
            Assert.Equal(Req.ToString, F.CptBoostReq.Text)
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub AReplyThatDiffersIsReported()
        Dim F = OpenForm()
        Dim Peer As UdpClient = Nothing
        Try
            SelectTab(F, "Booster")
            Peer = StartPeer(F, Function(N, Req) If(N = 4, New Byte() {&H42}, Req))
            Teach(F)
            F.BtBoost.Checked = True
            Assert.True(WaitFor(Function() F.Editeur.Text.Contains("response #3 differs")), F.Editeur.Text)
            Assert.Equal(Drawing.Color.Red, F.CptBoostResp.ForeColor)
            F.BtBoost.Checked = False
        Finally
            CloseForm(F)
            If Peer IsNot Nothing Then Peer.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ALostReplyIsResumed()
        Dim F = OpenForm()
        Dim Peer As UdpClient = Nothing
        Try
            SelectTab(F, "Booster")
            Peer = StartPeer(F, Function(N, Req) If(N = 4, Nothing, Req))
            Teach(F)
            F.BtBoost.Checked = True
            Assert.True(WaitFor(Function() CInt(F.CptBoostResp.Text) > 10, 4000), F.Editeur.Text)
            Assert.Contains("[!]: TimeOut", F.Editeur.Text)
            F.BtBoost.Checked = False
        Finally
            CloseForm(F)
            If Peer IsNot Nothing Then Peer.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ClickingACounterResetsIt()
        Dim F = OpenForm()
        Try
            SelectTab(F, "Booster")
            Connect(F, 8000)
            Teach(F)
            F.BtBoost.Checked = True
            Assert.True(WaitFor(Function() CInt(F.CptBoostReq.Text) > 10))
            Dim Before = CInt(F.CptBoostReq.Text)
            Dim Click = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Click.Invoke(F.CptBoostReq, {EventArgs.Empty})
            Click.Invoke(F.CptBoostResp, {EventArgs.Empty})
            Assert.Equal("0", F.CptBoostReq.Text)
            Assert.Equal("0", F.CptBoostResp.Text)
            F.BtBoost.Checked = False
            Dim Req = CInt(F.CptBoostReq.Text), Resp = CInt(F.CptBoostResp.Text)
            Assert.InRange(Req - Resp, 0, 1)
            Assert.True(Req < Before, Req & " after reset, " & Before & " before")
        Finally
            CloseForm(F)
        End Try
    End Sub
End Class
