''' <summary>
''' Tests the FINS tab over TCP and UDP on port 9600. Each test connects with Connect, then Envoyer
''' types a command into ListFINS and clicks Bt_SendFins. Envoyer returns only the log text the
''' click added, so each assertion sees exactly one exchange. The form is closed in Finally, which
''' also stops the connection.
''' </summary>
Public Class FinsTests
    ''' <summary>Sends ListFINS with the button (it waits for the reply itself) and returns the log it added.</summary>
    Private Function Envoyer(F As Form1, Commande As String) As String
        ' Taking the length before the click lets Substring drop earlier exchanges, such as the
        ' write's reply before the read in UdpWrittenValueIsReadBack.
        Dim Avant As Integer = F.Editeur.TextLength
        F.ListFINS.Text = Commande
        F.Bt_SendFins.PerformClick()
        Return F.Editeur.Text.Substring(Avant)
    End Function

    Private Function OuvrirFins() As Form1
        Dim F = OpenForm()
        SelectTab(F, "FINS")
        Return F
    End Function

    <Fact>
    Public Sub TcpReadsThreeWords()
        Dim F = OuvrirFins()
        Try
            Connect(F, 9600)
            Dim Log = Envoyer(F, "0101820001000003")
            ' FINS/TCP header, FINS header with the node addresses of the exchange, command
            Assert.Contains("<--: 46494E530000001A0000000200000000800002" & "00" & F.DA1.Text & "00" & "00" & F.SA1.Text & "0000" & "0101820001000003", Log)
            ' 44 hex digits (22 bytes) of headers are skipped; then come command 0101, end code
            ' 0000 and the three words 0001 0002 0003.
            Assert.Matches("-->: 46494E53[0-9A-F]{44}01010000000100020003", Log)
            Assert.DoesNotContain("[!]", Log)
            ' A sent command is kept in the list's history.
            Assert.Contains("0101820001000003", F.ListFINS.Items.Cast(Of String))
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub UdpWrittenValueIsReadBack()
        Dim F = OuvrirFins()
        Try
            Connect(F, 9600, Udp:=True)
            ' Next excludes its upper bound, so the value runs from 1000 to FFFE and always has
            ' four hex digits. A random value keeps a leftover from an earlier run from passing
            ' the check.
            Dim Valeur As String = New Random().Next(&H1000, &HFFFF).ToString("X4")
            Assert.Matches("-->: C00002[0-9A-F]{14}01020000" & vbCrLf, Envoyer(F, "0102820064000001" & Valeur))
            Dim Log = Envoyer(F, "0101820064000001")
            ' Over UDP there is no 46494E53 TCP header, so the log line starts straight with the
            ' FINS header.
            Assert.StartsWith("<--: 800002", Log)
            Assert.Matches("-->: C00002[0-9A-F]{14}01010000" & Valeur, Log)
            Assert.DoesNotContain("[!]", Log)
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub ErrorEndCodeIsShownWithItsText()
        Dim F = OuvrirFins()
        Try
            Connect(F, 9600)
            Assert.Contains("[!]: FINS error [1103] - Parameter error (Address range over)", Envoyer(F, "0101828000000001"))
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub CyclicSendRepeatsUntilUnchecked()
        Dim F = OuvrirFins()
        Try
            Connect(F, 9600)
            F.ListFINS.Text = "0101820001000001"
            F.CycleFINS.Text = "100"
            ' The send count is the number of TCP frame headers in the log: the pieces of the
            ' split minus one.
            CycleRepeatsThenStops(F.OptionFINSSendCycle, Function() F.Editeur.Text.Split({"<--: 46494E53"}, StringSplitOptions.None).Length - 1)
        Finally
            CloseForm(F)
        End Try
    End Sub
End Class
