''' <summary>
''' Exercises the Terminal tab's request box: how typed text, control tokens and hex become bytes,
''' and how traffic is echoed in Editeur, with --&gt;: for received data and &lt;--: for sent data.
''' It also checks that ASCII and hex modes keep separate request histories across a restart. Each
''' test opens a form, connects through the shared helper and closes it in Finally.
''' </summary>
Public Class TerminalTests
    <Fact>
    Public Sub AsciiRequestWithCrComesBackFromTheTerminalPeer()
        Dim F = OpenForm()
        Try
            SelectTab(F, "Terminal")
            Connect(F, 8000)
            F.ListTerm.Text = "AB"
            F.ListTerm.Select(2, 0)
            ' The caret is placed after AB so that the CR button inserts its token at the end.
            F.BtCr.PerformClick()
            Assert.Equal("AB<CR>", F.ListTerm.Text)
            F.Bt_SendTerm.PerformClick()
            ' The peer on port 8000 echoes the request, so the received line carries the same
            ' token, and the sent request is then stored first in the history.
            Assert.True(WaitFor(Function() F.Editeur.Text.Contains("-->: AB<CR>")), F.Editeur.Text)
            Assert.Contains("<--: AB<CR>", F.Editeur.Text)
            Assert.Equal("AB<CR>", F.ListTerm.Items(0))
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub HexRequestOverUdpIsSentAsBytes()
        Dim F = OpenForm()
        Try
            SelectTab(F, "Terminal")
            Connect(F, 8000, Udp:=True)
            ' In hex mode "41 42 43" is sent as three bytes and the echo shows as ABC. With
            ' OptionBin checked, the display switches to spaced hex, trailing space included.
            F.SelectionTermBin.Checked = True
            F.ListTerm.Text = "41 42 43"
            F.Bt_SendTerm.PerformClick()
            Assert.True(WaitFor(Function() F.Editeur.Text.Contains("-->: ABC")), F.Editeur.Text)
            F.OptionBin.Checked = True
            F.Bt_SendTerm.PerformClick()
            Assert.True(WaitFor(Function() F.Editeur.Text.Contains("-->: 41 42 43 ")), F.Editeur.Text)
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub ServerAutoReplyAnswersWithTheCurrentRequest()
        Dim F = OpenForm()
        Try
            SelectTab(F, "Terminal")
            F.BoxLocalPort.Text = "8102"
            Connect(F, 8000, Server:=True)
            F.ListTerm.Text = "OK<CR><LF>"
            ' With auto-reply on, each incoming message is answered with the current request. Its
            ' <CR><LF> tokens become bytes 0D 0A, so four bytes, O K CR LF, come back.
            F.OptionAutoReply.Checked = True
            Using C As New TcpClient()
                C.Connect(F.ListInterface.Text, 8102)
                Assert.True(WaitFor(Function() F.BoxRemotePort.Text <> ""))
                ' These are the ASCII bytes of PING, which the form must log as received.
                C.GetStream().Write({&H50, &H49, &H4E, &H47}, 0, 4)
                Assert.True(WaitFor(Function() C.Available >= 4), F.Editeur.Text)
                Dim Rep(3) As Byte
                C.GetStream().Read(Rep, 0, 4)
                Assert.Equal("OK" & vbCrLf, Text.Encoding.ASCII.GetString(Rep))
                Assert.Contains("-->: PING", F.Editeur.Text)
            End Using
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub ControlTokensAreSentAsBytesAndShownAsTokens()
        Dim F = OpenForm()
        Try
            SelectTab(F, "Terminal")
            Connect(F, 8000)
            F.ListTerm.Text = "<stx>A<7B><Cr>"
            ' Tokens are matched regardless of case, and a bracketed hex pair such as <7B> stands
            ' for a raw byte. LabTerm previews the request as spaced hex.
            Assert.Equal("02 41 7B 0D ", F.LabTerm.Text)
            F.Bt_SendTerm.PerformClick()
            Assert.True(WaitFor(Function() F.Editeur.Text.Contains("-->: <STX>A<7B><CR>")), F.Editeur.Text)
            F.SelectionTermBin.Checked = True
            F.ListTerm.Text = "41"
            F.ListTerm.Select(2, 0)
            ' In hex mode the EOT button inserts 04 at the caret, and the preview switches to
            ' text, showing that byte as a token.
            F.BtEot.PerformClick()
            Assert.Equal("4104", F.ListTerm.Text)
            Assert.Equal("A<EOT>", F.LabTerm.Text)
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub AsciiAndHexKeepTheirOwnRequestListsAcrossARestart()
        Dim F = OpenForm()
        Try
            SelectTab(F, "Terminal")
            Connect(F, 8000)
            F.ListTerm.Text = "HELLO"
            F.Bt_SendTerm.PerformClick()
            F.SelectionTermBin.Checked = True
            ' Switching to hex swaps in a separate list and clears the box; switching back
            ' restores the last ASCII request.
            Assert.DoesNotContain("HELLO", F.ListTerm.Items.Cast(Of String))
            Assert.Equal("", F.ListTerm.Text)
            F.ListTerm.Text = "414243"
            F.Bt_SendTerm.PerformClick()
            F.SelectionTermAscii.Checked = True
            Assert.Equal("HELLO", F.ListTerm.Text)
            Assert.Equal("HELLO", F.ListTerm.Items(0))
            Assert.DoesNotContain("414243", F.ListTerm.Items.Cast(Of String))
        Finally
            CloseForm(F)
        End Try
        ' The reopened form must still offer each mode's own most recent request first.
        F = OpenForm()
        Try
            SelectTab(F, "Terminal")
            Assert.Equal("HELLO", F.ListTerm.Items(0))
            F.SelectionTermBin.Checked = True
            Assert.Equal("414243", F.ListTerm.Items(0))
        Finally
            CloseForm(F)
        End Try
    End Sub
End Class
