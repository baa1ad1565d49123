Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Fills ErFins(0 To 84) with the 85 public FINS end codes (main code + sub code, four upper case
    ''' hex digits, ascending) and their texts, "class: text". FinsErMsg looks codes up here.
    ''' </summary>
    Private Sub LoadFinsErrCode()
        ' Each Code is kept without the flag bits 8000, 0080 and 0040, in the same four uppercase
        ' hex digit form that CheckFINSErr builds for FinsErr.Code, so a masked reply code can be
        ' compared with these strings directly.
        ErFins(0).Code = "0000" : ErFins(0).msg = "Normal completion"
        ErFins(1).Code = "0001" : ErFins(1).msg = "Service canceled"
        ErFins(2).Code = "0101" : ErFins(2).msg = "Local node error: Local node not in network"
        ErFins(3).Code = "0102" : ErFins(3).msg = "Local node error: Token timeout"
        ErFins(4).Code = "0103" : ErFins(4).msg = "Local node error: Retries failed"
        ErFins(5).Code = "0104" : ErFins(5).msg = "Local node error: Too many send frames"
        ErFins(6).Code = "0105" : ErFins(6).msg = "Local node error: Node address range error"
        ErFins(7).Code = "0106" : ErFins(7).msg = "Local node error: Node address duplication"
        ErFins(8).Code = "0201" : ErFins(8).msg = "Destination node error: Destination node not in network"
        ErFins(9).Code = "0202" : ErFins(9).msg = "Destination node error: Unit missing"
        ErFins(10).Code = "0203" : ErFins(10).msg = "Destination node error: Third node missing"
        ErFins(11).Code = "0204" : ErFins(11).msg = "Destination node error: Destination node busy"
        ErFins(12).Code = "0205" : ErFins(12).msg = "Destination node error: Response timeout"
        ErFins(13).Code = "0301" : ErFins(13).msg = "Controller error: Communications controller error"
        ErFins(14).Code = "0302" : ErFins(14).msg = "Controller error: CPU Unit error"
        ErFins(15).Code = "0303" : ErFins(15).msg = "Controller error: Controller error"
        ErFins(16).Code = "0304" : ErFins(16).msg = "Controller error: Unit number error"
        ErFins(17).Code = "0401" : ErFins(17).msg = "Service unsupported: Undefined command"
        ErFins(18).Code = "0402" : ErFins(18).msg = "Service unsupported: Not supported by model/version"
        ErFins(19).Code = "0501" : ErFins(19).msg = "Routing table error: Destination address setting error"
        ErFins(20).Code = "0502" : ErFins(20).msg = "Routing table error: No routing tables"
        ErFins(21).Code = "0503" : ErFins(21).msg = "Routing table error: Routing table error"
        ErFins(22).Code = "0504" : ErFins(22).msg = "Routing table error: Too many relays"
        ErFins(23).Code = "1001" : ErFins(23).msg = "Command format error: Command too long"
        ErFins(24).Code = "1002" : ErFins(24).msg = "Command format error: Command too short"
        ErFins(25).Code = "1003" : ErFins(25).msg = "Command format error: Elements/data don't match"
        ErFins(26).Code = "1004" : ErFins(26).msg = "Command format error: Command format error"
        ErFins(27).Code = "1005" : ErFins(27).msg = "Command format error: Header error"
        ErFins(28).Code = "1101" : ErFins(28).msg = "Parameter error: Area classification missing"
        ErFins(29).Code = "1102" : ErFins(29).msg = "Parameter error: Access size error"
        ErFins(30).Code = "1103" : ErFins(30).msg = "Parameter error: Address range error"
        ErFins(31).Code = "1104" : ErFins(31).msg = "Parameter error: Address range exceeded"
        ErFins(32).Code = "1106" : ErFins(32).msg = "Parameter error: Program missing"
        ErFins(33).Code = "1109" : ErFins(33).msg = "Parameter error: Relational error"
        ErFins(34).Code = "110A" : ErFins(34).msg = "Parameter error: Duplicate data access"
        ErFins(35).Code = "110B" : ErFins(35).msg = "Parameter error: Response too long"
        ErFins(36).Code = "110C" : ErFins(36).msg = "Parameter error: Parameter error"
        ErFins(37).Code = "2002" : ErFins(37).msg = "Read not possible: Protected"
        ErFins(38).Code = "2003" : ErFins(38).msg = "Read not possible: Table missing"
        ErFins(39).Code = "2004" : ErFins(39).msg = "Read not possible: Data missing"
        ErFins(40).Code = "2005" : ErFins(40).msg = "Read not possible: Program missing"
        ErFins(41).Code = "2006" : ErFins(41).msg = "Read not possible: File missing"
        ErFins(42).Code = "2007" : ErFins(42).msg = "Read not possible: Data mismatch"
        ErFins(43).Code = "2101" : ErFins(43).msg = "Write not possible: Read-only"
        ErFins(44).Code = "2102" : ErFins(44).msg = "Write not possible: Protected"
        ErFins(45).Code = "2103" : ErFins(45).msg = "Write not possible: Cannot register"
        ErFins(46).Code = "2105" : ErFins(46).msg = "Write not possible: Program missing"
        ErFins(47).Code = "2106" : ErFins(47).msg = "Write not possible: File missing"
        ErFins(48).Code = "2107" : ErFins(48).msg = "Write not possible: File name already exists"
        ErFins(49).Code = "2108" : ErFins(49).msg = "Write not possible: Cannot change"
        ErFins(50).Code = "2201" : ErFins(50).msg = "Not executable in current mode: Not possible during execution"
        ErFins(51).Code = "2202" : ErFins(51).msg = "Not executable in current mode: Not possible while running"
        ' Sub codes 2203 to 2206 keep the PLC mode in their text here, so these four entries can
        ' be told apart by message as well as by code.
        ErFins(52).Code = "2203" : ErFins(52).msg = "Not executable in current mode: Wrong PLC mode (PROGRAM)"
        ErFins(53).Code = "2204" : ErFins(53).msg = "Not executable in current mode: Wrong PLC mode (DEBUG)"
        ErFins(54).Code = "2205" : ErFins(54).msg = "Not executable in current mode: Wrong PLC mode (MONITOR)"
        ErFins(55).Code = "2206" : ErFins(55).msg = "Not executable in current mode: Wrong PLC mode (RUN)"
        ErFins(56).Code = "2207" : ErFins(56).msg = "Not executable in current mode: Specified node not polling node"
        ErFins(57).Code = "2208" : ErFins(57).msg = "Not executable in current mode: Step cannot be executed"
        ErFins(58).Code = "2301" : ErFins(58).msg = "No such device: File device missing"
        ErFins(59).Code = "2302" : ErFins(59).msg = "No such device: Memory missing"
        ErFins(60).Code = "2303" : ErFins(60).msg = "No such device: Clock missing"
        ErFins(61).Code = "2401" : ErFins(61).msg = "Cannot start/stop: Table missing"
        ' 2502 and 250F carry the same text, so only Code tells these two entries apart.
        ErFins(62).Code = "2502" : ErFins(62).msg = "Unit error: Memory error"
        ErFins(63).Code = "2503" : ErFins(63).msg = "Unit error: I/O setting error"
        ErFins(64).Code = "2504" : ErFins(64).msg = "Unit error: Too many I/O points"
        ErFins(65).Code = "2505" : ErFins(65).msg = "Unit error: CPU bus error"
        ErFins(66).Code = "2506" : ErFins(66).msg = "Unit error: I/O duplication"
        ErFins(67).Code = "2507" : ErFins(67).msg = "Unit error: I/O bus error"
        ErFins(68).Code = "2509" : ErFins(68).msg = "Unit error: SYSMAC BUS/2 error"
        ErFins(69).Code = "250A" : ErFins(69).msg = "Unit error: CPU Bus Unit error"
        ErFins(70).Code = "250D" : ErFins(70).msg = "Unit error: SYSMAC BUS No. duplication"
        ErFins(71).Code = "250F" : ErFins(71).msg = "Unit error: Memory error"
        ErFins(72).Code = "2510" : ErFins(72).msg = "Unit error: SYSMAC BUS terminator missing"
        ErFins(73).Code = "2601" : ErFins(73).msg = "Command error: No protection"
        ErFins(74).Code = "2602" : ErFins(74).msg = "Command error: Incorrect password"
        ErFins(75).Code = "2604" : ErFins(75).msg = "Command error: Protected"
        ErFins(76).Code = "2605" : ErFins(76).msg = "Command error: Service already executing"
        ErFins(77).Code = "2606" : ErFins(77).msg = "Command error: Service stopped"
        ErFins(78).Code = "2607" : ErFins(78).msg = "Command error: No execution right"
        ErFins(79).Code = "2608" : ErFins(79).msg = "Command error: Settings not complete"
        ErFins(80).Code = "2609" : ErFins(80).msg = "Command error: Necessary items not set"
        ErFins(81).Code = "260A" : ErFins(81).msg = "Command error: Number already defined"
        ErFins(82).Code = "260B" : ErFins(82).msg = "Command error: Error will not clear"
        ErFins(83).Code = "3001" : ErFins(83).msg = "Access right error: No access right"
        ErFins(84).Code = "4001" : ErFins(84).msg = "Abort: Service aborted"
    End Sub

    ''' <summary>
    ''' Sends the FINS command of ListFINS with the header boxes (and the FINS/TCP header over TCP), then
    ''' waits for the reply (AnalyseFINSrep) or the TimeOut. The cycle timer calls it with itself as sender:
    ''' no history and no wait cursor then.
    ''' </summary>
    Private Sub Bt_SendFins_Click(sender As Object, e As EventArgs) Handles Bt_SendFins.Click
        ' The wait below pumps messages, so a tick or a click could come back here during it.
        If SendingFINS Then Exit Sub
        ' Upper-casing keeps the sent frame and the log in the same uppercase hex that
        ' ListFINS_TextChanged checks.
        Dim cmde As String = ListFINS.Text.ToUpper
        ' MRC + SRC at least, in even hex (ListFINS_TextChanged paints the rest red)
        If ListFINS.ForeColor = Color.Red Or cmde.Length < 4 Then Exit Sub
        ' With no connection nothing is logged or sent, and the red panel is the only sign the
        ' send was refused.
        If Not Connected Then
            PanelStart.BackColor = Color.Red
            Exit Sub
        End If
        ' The cycle timer passes itself as sender and a real click passes the button, so this test
        ' alone separates cyclic sends from manual ones.
        Dim Cyclique As Boolean = sender Is TimCycleFINS
        ' Historique is called only for manual sends, so a running cycle does not call it on every
        ' tick.
        If Not Cyclique Then Historique(ListFINS)
        Dim fins As String = String.Empty
        ' The ten header boxes are read in this fixed order, giving ten header bytes (20 hex
        ' digits) ahead of the command. Each box is read as hex, and the value ToHex returns at
        ' width 2 is written back into the box, so the box shows the digits that go into the
        ' frame.
        For Each box As TextBox In {ICF, RSV, GCT, DNA, DA1, DA2, SNA, SA1, SA2, SID}
            box.Text = ToHex("&h" & box.Text, 2)
            fins &= box.Text
        Next
        fins &= cmde
        ' When SelectionTCP is unchecked, trame stays the bare FINS frame: header boxes plus
        ' command.
        Dim trame As String = fins
        ' Worked length: a command of 16 hex digits gives fins of 20 + 16 = 36 digits, 18 bytes,
        ' so the length is 8 + 18 = 26 (&H1A), written by ToHex at width 8.
        If SelectionTCP.Checked Then
            ' FINS/TCP: "FINS", length (command + error code + FINS frame), command 2 (frame send), error code
            BoxLength.Text = ToHex(8 + fins.Length \ 2, 8)
            ' The three fixed FINS/TCP fields come from TextBox2, TextBox3 and TextBox4, with the
            ' freshly computed length placed between the first two.
            trame = TextBox2.Text & BoxLength.Text & TextBox3.Text & TextBox4.Text & fins
        End If
        ' The frame is logged before it is sent, under the "<--:" prefix that marks outgoing
        ' traffic.
        Horodate()
        Editeur.AppendText("<--: " & trame & vbCrLf)
        ' The wait cursor is set only for manual sends, so a running cycle does not make the
        ' cursor flicker on every tick.
        If Not Cyclique Then Cursor = Cursors.WaitCursor
        ' The flag is raised before the timeout timer and the send. A reply handled during the
        ' wait then clears a flag that is already set, and is not overwritten after it.
        SendingFINS = True
        TimeOut.Enabled = True
        SendBin(TxtToarByte(trame))
        ' Analyse_reception clears SendingFINS, TimeoutGeneral sets probleme
        Do
            ' DoEvents lets the reply handler, the timeout timer and the UI run while this loop
            ' spins. That pumping is also why the SendingFINS guard at the top of the method is
            ' needed.
            Application.DoEvents()
        Loop Until Not SendingFINS Or probleme
        ' The flag is cleared again because a timeout exit leaves it set. Without this step every
        ' later send and tick would be skipped.
        SendingFINS = False
        If Not Cyclique Then Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The colour set here is the validity flag that Bt_SendFins_Click tests before sending.
    ''' </summary>
    Private Sub ListFINS_TextChanged(sender As Object, e As EventArgs) Handles ListFINS.TextChanged
        Dim t As String = ListFINS.Text.ToUpper
        ' The text is valid only when it has an even number of characters and FilterBinary leaves
        ' it unchanged.
        If t.Length Mod 2 = 0 And FilterBinary(t) = t Then
            ListFINS.ForeColor = Color.White
            ' This is the FINS/TCP length for the typed command: 8 bytes of command and error
            ' code, 10 header bytes, then the command bytes. For 16 hex digits that is 8 + 10 + 8
            ' = 26, the same value the send computes.
            BoxLength.Text = ToHex(8 + 10 + t.Length \ 2, 8)
        Else
            ListFINS.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>Node addresses are typed in hex; Tag and tooltip keep the decimal value.</summary>
    Private Sub DA1_SA1_TextChanged(sender As Object, e As EventArgs) Handles DA1.TextChanged, SA1.TextChanged
        ' Both handled controls are TextBoxes, so the implicit cast of sender cannot fail here.
        Dim box As TextBox = sender
        ' The "&h" prefix makes Val read the box as hex. For example, "0A" gives 10 and "FF" gives
        ' 255, and the decimal text is stored in Tag.
        box.Tag = CStr(CInt(Val("&h" & box.Text)))
        Tip.SetToolTip(box, box.Tag)
    End Sub

    Private Sub OptionFINSSendCycle_CheckedChanged(sender As Object, e As EventArgs) Handles OptionFINSSendCycle.CheckedChanged
        ' Val reads only the leading number, so "250ms" gives 250. The floor of 10 ms keeps the
        ' interval positive when the box holds text that Val reads as 0.
        TimCycleFINS.Interval = Math.Max(10, CInt(Val(CycleFINS.Text)))
        ' The timer runs even when not connected, because each tick tests Connected itself.
        TimCycleFINS.Enabled = OptionFINSSendCycle.Checked
        If OptionFINSSendCycle.Checked And Not Connected Then PanelStart.BackColor = Color.Red
    End Sub

    Private Sub CycleFINS_TextChanged(sender As Object, e As EventArgs) Handles CycleFINS.TextChanged
        ' The same floor as above is applied, and a running cycle takes the new interval on its
        ' next tick.
        TimCycleFINS.Interval = Math.Max(10, CInt(Val(CycleFINS.Text)))
    End Sub

    ''' <summary>
    ''' The timer passes itself as sender, which makes Bt_SendFins_Click skip the history and cursor
    ''' changes. The tab name comparison is case-sensitive.
    ''' </summary>
    Private Sub TimCycleFINS_Tick(sender As Object, e As EventArgs) Handles TimCycleFINS.Tick
        ' A cycle left checked sends only from its own tab, and skips while a reply is awaited.
        If TabC.SelectedTab.Name = "FINS" And Connected And Not SendingFINS Then Bt_SendFins_Click(TimCycleFINS, e)
    End Sub
End Class
