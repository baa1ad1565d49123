Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends Unit ID + function + data of ListModbus behind the MBAP header of the boxes, with the next
    ''' transaction ID; ModMaster checks the reply. ListModbus_KeyPress (Enter) calls it too, and the
    ''' cycle timer with itself as sender (no history then).
    ''' </summary>
    Private Sub Bt_SendMbus_Click(sender As Object, e As EventArgs) Handles Bt_SendMbus.Click
        ' Server mode disables the button, but Enter in ListModbus still lands here.
        If SelectionServer.Checked OrElse Not Bt_SendMbus.Enabled Then Exit Sub
        If ListModbus.ForeColor = Color.Red Or ListModbus.Text.Length < 4 Then Exit Sub
        If Not Connected Then
            PanelStart.BackColor = Color.Red
            Exit Sub
        End If
        If Not sender Is TimCycleMdb Then Historique(ListModbus)
        ' The box keeps the sent ID for ModMaster's check; F00D is kept for the monitor's replies.
        TransID = (CInt(Val("&h" & BoxTransID.Text)) + 1) And &HFFFF
        If TransID = &HF00D Then TransID += 1
        BoxTransID.Text = TransID.ToString("X4")
        BoxProtocID.Text = ToHex("&h" & BoxProtocID.Text, 4)
        BoxMBAPlength.Text = ToHex(ListModbus.Text.Length \ 2, 4)
        Dim bytes() As Byte = TxtToarByte(BoxTransID.Text & BoxProtocID.Text & BoxMBAPlength.Text & ListModbus.Text)
        Horodate()
        Editeur.AppendText("<--: " & arByteToHexSpace(bytes) & vbCrLf)
        TimeOut.Enabled = True
        SendBin(bytes)
    End Sub

    Private Sub CycleMdb_TextChanged(sender As Object, e As EventArgs) Handles CycleMdb.TextChanged
        TimCycleMdb.Interval = Math.Max(10, CInt(Val(CycleMdb.Text)))
    End Sub

    Private Sub TimCycleMdb_Tick(sender As Object, e As EventArgs) Handles TimCycleMdb.Tick
        ' A cycle left checked sends only from its own tab, as a client, and skips while a reply is received.
        If TabC.SelectedTab.Name = "Modbus" And Connected And SelectionClient.Checked And Not Receiving Then Bt_SendMbus_Click(TimCycleMdb, e)
    End Sub

    Private Sub CheckBoxMonitor_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxMonitor.CheckedChanged
        CheckBoxMonitor.Text = IIf(CheckBoxMonitor.Checked, "Stop", "Start")
        TimMonitorMdb.Enabled = CheckBoxMonitor.Checked
        LabMonitor.Text = "Monitor"
        LabMonitor.ForeColor = Color.White
        If CheckBoxMonitor.Checked And Not Connected Then PanelStart.BackColor = Color.Red
    End Sub

    ''' <summary>
    ''' Silent read (transaction ID F00D) of the registers or coils from the first row shown; ModMaster
    ''' puts the reply in Reg/Coil and the grid. LabMonitor stays Gold until a good reply comes.
    ''' </summary>
    Private Sub TimMonitorMdb_Tick(sender As Object, e As EventArgs) Handles TimMonitorMdb.Tick
        If TabC.SelectedTab.Name <> "Modbus" Or Not SelectionClient.Checked Or Not OptionModbus.Checked Or Not Connected Or Receiving Then Exit Sub
        Dim Debut, Qte As Integer
        Dim Fn As String
        If DgReg.Visible Then
            Dim Ligne As Integer = Math.Max(0, DgReg.FirstDisplayedScrollingRowIndex)
            Debut = CInt(StartAddress.Text) + Ligne * 10
            Qte = Math.Min(CInt(Quantity.Text) - Ligne * 10, 125)
            Fn = RegFunctionCode
        Else
            Dim Ligne As Integer = Math.Max(0, DgCoil.FirstDisplayedScrollingRowIndex)
            Debut = CInt(StartAddress.Text) + Ligne * 16
            Qte = Math.Min(CInt(Quantity.Text) - Ligne * 16, 2000)
            Fn = CoilFunctionCode
        End If
        If Qte < 1 Then Exit Sub
        LabMonitor.ForeColor = Color.Gold
        SendBin(TxtToarByte("F00D00000006" & UnitID.Text & Fn & Debut.ToString("X4") & Qte.ToString("X4")))
    End Sub

    ''' <summary>Fills the table shown (server mode) with a test pattern: register a = a, even coils set.</summary>
    Private Sub BtFill_Click(sender As Object, e As EventArgs) Handles BtFill.Click
        For a As Integer = 0 To UShort.MaxValue
            If BtFill.Text = "Fill Registers" Then Reg(a) = a Else Coil(a) = (a Mod 2 = 0)
        Next
        RefreshGrid()
    End Sub
End Class
