Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>Requête Message Service (NX102, NX-EIC202, NX-CSG) sur la connexion ouverte par Start (TCP ou UDP)</summary>
    Private Sub Bt_SendMService_Click(sender As Object, e As EventArgs) Handles Bt_SendMService.Click
        ' ListMS_TextChanged turns the data red when it has non-hex characters or an odd digit
        ' count, so such data is never sent.
        If ListMS.ForeColor = Color.Red Then Exit Sub
        ' Without an open connection the Start panel turns red as a prompt and nothing is sent.
        If Not Connected Then
            PanelStart.BackColor = Color.Red
            Exit Sub
        End If
        ' Historique ListMS, gardé dans MS0..MS4 (SaveParameters ne les enregistre pas)
        Historique(ListMS)
        ' Items(0) to Items(4) are read right after Historique, so the list must hold at least
        ' five entries or these reads throw.
        My.Settings.MS0 = CStr(ListMS.Items(0))
        My.Settings.MS1 = CStr(ListMS.Items(1))
        My.Settings.MS2 = CStr(ListMS.Items(2))
        My.Settings.MS3 = CStr(ListMS.Items(3))
        My.Settings.MS4 = CStr(ListMS.Items(4))
        ' The sequence wraps from FFFF to 0 so it always fits four hex digits, e.g. 65535 + 1
        ' gives 0, shown "0000"; AnalyseMSrep checks the reply against this text.
        SequenceMS = (SequenceMS + 1) Mod 65536
        MS_Sequence.Text = SequenceMS.ToString("X4")
        ' Read NX object (Group_MS) : unité, index, sous-index et champ de contrôle ; sinon les données de ListMS
        Dim data, attr, body, frame As String
        If Group_MS.Visible Then
            ' Unit and index have their bytes swapped to little-endian words, followed by the
            ' one-byte subindex and control fields, so this data is always 6 bytes.
            data = SwapHexBytes(Hx(MS_Unit.Text, 4)) & SwapHexBytes(Hx(MS_Index.Text, 4)) & Hx(MS_SubIndex.Text, 2) & Hx(TextBox1.Text, 2)
            attr = ""
        Else
            data = FilterBinary(ListMS.Text)
            ' An empty attribute box leaves the attribute word out, so the path is class and
            ' instance only, as Get Attributes All uses.
            attr = If(MS_Attribut.Text.Trim = "", "", SwapHexBytes(Hx(MS_Attribut.Text, 4)))
        End If
        body = Hx(TextBox12.Text, 2) & Hx(MS_Service.Text, 2) & SwapHexBytes(Hx(MS_Class.Text, 4)) & SwapHexBytes(Hx(MS_Instance.Text, 4)) & attr & data
        ' Taille = octets depuis le 2e champ réservé jusqu'à la fin ; champs little-endian
        MS_DataSize.Text = (body.Length \ 2).ToString("X2")
        ' Sequence, TextBox10 word and size word are byte-swapped before the body; e.g. reserved,
        ' service, class, instance and attribute give 16 hex digits = 8 bytes, so the size "0008"
        ' is sent as "0800".
        frame = SwapHexBytes(MS_Sequence.Text) & SwapHexBytes(Hx(TextBox10.Text, 4)) & SwapHexBytes((body.Length \ 2).ToString("X4")) & body
        If OptionTimeStamp.Checked Then Horodate()
        Editeur.AppendText("<--: " & frame & vbCrLf)
        TimeOut.Enabled = True
        SendBin(TxtToarByte(frame))
    End Sub

    ''' <summary>Réponse Message Service : séquence, service, statut, puis valeurs d'Identity ou de l'objet NX</summary>
    Private Sub AnalyseMSrep()
        ' Seven spaces are used only when timestamps are on, so the follow-up lines keep the same
        ' indent.
        Dim ind As String = If(OptionTimeStamp.Checked, "       ", "")
        If OptionTimeStamp.Checked Then Horodate()
        Editeur.AppendText("-->: " & Reply & vbCrLf)
        If OptionAscii.Checked Then Editeur.AppendText(ind & "Asc: " & HexToAsc(Reply) & vbCrLf)
        ' Réponse : séquence(2) taille(2) réservé(1) service|80(1) statut général(1) taille statut additionnel(1) données
        If Recv.Length < 8 Then
            Editeur.AppendText(ind & "[!]: Reply too short" & vbCrLf)
            Exit Sub
        End If
        ' Reply holds two hex digits per byte of Recv, so its first four digits are the 2-byte
        ' sequence; swapped back, they must equal the sequence text that was sent.
        If SwapHexBytes(Reply.Substring(0, 4)) <> Hx(MS_Sequence.Text, 4) Then
            Editeur.AppendText(ind & "[!]: Sequence number different" & vbCrLf)
            Exit Sub
        End If
        ' The reply service must be the request service with bit 7 set, e.g. 0E answers 8E; a
        ' mismatch only warns and parsing goes on.
        If Recv(5) <> (CInt("&h" & Hx(MS_Service.Text, 2)) Or &H80) Then
            Editeur.AppendText(ind & "[!]: Reply service " & Recv(5).ToString("X2") & " unexpected" & vbCrLf)
        End If
        ' A non-zero general status stops parsing. The text comes from GetCIPErrStatus, or the raw
        ' code when that is empty. The additional status word at bytes 8–9 is added only when its
        ' size byte is non-zero and 10 bytes arrived.
        If Recv(6) <> 0 Then
            Dim ercod As String = GetCIPErrStatus(Recv(6).ToString("X2"))
            If ercod = "" Then ercod = "CIP error " & Recv(6).ToString("X2")
            If Recv(7) > 0 And Recv.Length >= 10 Then ercod &= " (additional status " & SwapHexBytes(Reply.Substring(16, 4)) & ")"
            Editeur.AppendText(ind & "[!]: " & ercod & vbCrLf)
            Exit Sub
        End If
        ' For Read NX object, bytes 8–9 hold the data length, little-endian, and the data starts
        ' at byte 10 (hex offset 20).
        If Group_MS.Visible And Recv.Length >= 10 Then
            Editeur.AppendText(ind & "[!]: Length: " & Val("&h" & SwapHexBytes(Reply.Substring(16, 4))) & "  Data: " & Reply.Substring(20) & vbCrLf)
        ElseIf Hx(MS_Service.Text, 2) = "0E" And Hx(MS_Class.Text, 2) = "01" And Recv.Length >= 10 Then
            ' Valeur d'attribut d'Identity à l'octet 8 (little-endian)
            Dim v As Integer = Recv(8) + 256 * Recv(9)
            ' v reads bytes 8–9 as a little-endian word, e.g. 2F 00 gives 47.
            Select Case Hx(MS_Attribut.Text, 2)
                Case "01" : Editeur.AppendText(ind & "[!]: Vendor ID: " & v & " " & GetVendorCIP(v) & vbCrLf)
                Case "02" : Editeur.AppendText(ind & "[!]: Device Type: " & v & " " & GetDeviceType(v) & vbCrLf)
                Case "03" : Editeur.AppendText(ind & "[!]: Product Code: " & v & vbCrLf)
                Case "04" : Editeur.AppendText(ind & "[!]: Revision: " & Recv(8) & "." & Recv(9) & vbCrLf)
                Case "05" : Editeur.AppendText(ind & "[!]: Status: " & v.ToString("X4") & vbCrLf)
                ' The serial number is 4 bytes, hex digits 16–23, swapped to read as one number.
                Case "06" : If Recv.Length >= 12 Then Editeur.AppendText(ind & "[!]: Serial Number: " & SwapHexBytes(Reply.Substring(16, 8)) & vbCrLf)
                ' The name is a short string: length byte 8, characters from byte 9. It is shown
                ' only when complete, e.g. length 10 needs 19 bytes.
                Case "07" : If Recv.Length >= 9 + Recv(8) Then Editeur.AppendText(ind & "[!]: Product Name: " & HexToAsc(Reply.Substring(18, 2 * Recv(8))) & vbCrLf)
            End Select
        End If
    End Sub

    Private Sub ListMS_TextChanged(sender As Object, e As EventArgs) Handles ListMS.TextChanged
        ' Rouge : Bt_SendMService_Click refuse d'envoyer
        Dim t As String = ListMS.Text.Replace(" ", "")
        ' Spaces are ignored. If FilterBinary drops any character, or the digit count is odd, the
        ' text turns red.
        If FilterBinary(t).Length <> t.Length Or t.Length Mod 2 = 1 Then
            ListMS.ForeColor = Color.Red
        Else
            ListMS.ForeColor = Color.White
        End If
    End Sub

    Private Sub ListMS_Leave(sender As Object, e As EventArgs) Handles ListMS.Leave
        ListMS.Text = ListMS.Text.Replace(" ", "").ToUpper
    End Sub

    Private Sub MS_Service_TextChanged(sender As Object, e As EventArgs) Handles MS_Service.TextChanged
        ' Only service 33 shows Group_MS, which switches the send to the unit/index frame and the
        ' reply to the length/data display.
        Dim s As String = Hx(MS_Service.Text, 2)
        ' Read NX object : unité/index/sous-index (Group_MS) à la place de l'attribut et des données
        Group_MS.Visible = (s = "33")
        Select Case s
            Case "01" : LabService2.Text = "Get Attributes All"
            Case "0E" : LabService2.Text = "Get Attribut Single"
            Case "10" : LabService2.Text = "Set Attribut Single"
            Case "33" : LabService2.Text = "Read NX object"
            Case "34" : LabService2.Text = "Write NX object"
            Case Else : LabService2.Text = ""
        End Select
    End Sub

    Private Sub MS_Class_TextChanged(sender As Object, e As EventArgs) Handles MS_Class.TextChanged
        Select Case Hx(MS_Class.Text, 2)
            Case "01" : LabClass2.Text = "Identity"
            Case "74" : LabClass2.Text = "NX Configuration"
            Case Else : LabClass2.Text = ""
        End Select
    End Sub

    Private Sub MS_Service_Leave(sender As Object, e As EventArgs) Handles MS_Service.Leave
        MS_Service.Text = Hx(MS_Service.Text, 2)
    End Sub

    Private Sub MS_Box_Leave(sender As Object, e As EventArgs) Handles MS_Class.Leave, MS_Instance.Leave
        ' Class and instance share this handler; sender is an Object, so Text is resolved
        ' late-bound.
        sender.Text = NormHex(sender.Text)
    End Sub

    Private Sub MS_Attribut_Leave(sender As Object, e As EventArgs) Handles MS_Attribut.Leave
        MS_Attribut.Text = NormHex(MS_Attribut.Text)
        ' Nom de l'attribut d'Identity, sinon vide
        LabAttribut2.Text = ""
        For Each l As String In IdentityAttributes
            ' A name is shown only for class 01; an entry such as "06 Serial Number" gives "
            ' Serial Number", because Substring(3) skips the two-digit code and its space.
            If Hx(MS_Class.Text, 2) = "01" And l.StartsWith(MS_Attribut.Text & " ") Then LabAttribut2.Text = " " & l.Substring(3)
        Next
    End Sub

    Private Sub OptionNX_CheckedChanged(sender As Object, e As EventArgs) Handles OptionNX102.CheckedChanged, OptionNXEIC.CheckedChanged, OptionNXCSG.CheckedChanged
        ' Les trois unités ont le même format de trame et le port 64000 ; seul le libellé de la
        ' requête change
        If sender.Checked Then GroupMS.Text = "Request (" & sender.Text & ")"
    End Sub

    Private Sub LabFlecheService2_Click(sender As Object, e As EventArgs) Handles LabFlecheService2.Click
        AideCodes(MS_Service, {"01 Get Attributes All", "0E Get Attribut Single", "10 Set Attribut Single", "33 Read NX object", "34 Write NX object"})
    End Sub

    Private Sub LabFlecheClass2_Click(sender As Object, e As EventArgs) Handles LabFlecheClass2.Click
        AideCodes(MS_Class, {"01 Identity", "74 NX Configuration"})
    End Sub

    Private Sub LabFlecheInstance_Click(sender As Object, e As EventArgs) Handles LabFlecheInstance.Click
        AideCodes(MS_Instance, {"00 Class", "01 Instance 1"})
    End Sub

    Private Sub LabFlecheAttribut2_Click(sender As Object, e As EventArgs) Handles LabFlecheAttribut2.Click
        AideCodes(MS_Attribut, IdentityAttributes)
        ' The Leave handler is called directly so the chosen code is normalized and LabAttribut2
        ' is refreshed; it does not use its arguments, so Nothing is passed.
        MS_Attribut_Leave(Nothing, Nothing)
    End Sub

End Class
