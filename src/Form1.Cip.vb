Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>RegisterSession sur la connexion TCP 44818 déjà ouverte ; décode le handle lui-même</summary>
    Private Function OpenEipSession(ByVal ip As String) As Boolean
        ' Already registered on this connection (SendEIP chains with KeepSession).
        If Vsid <> 0 And clientTCP.Connected Then Return True
        ' 24-byte header (command 0065, length 4, session 0, status 0, context 0, options 0),
        ' then protocol version 1 and option flags 0.
        Dim frame As String = "65000400" & "00000000" & "00000000" & "0000000000000000" & "00000000" & "0100" & "0000"
        If TabC.SelectedTab.Name = "CIP" And OptionAllCIP.Checked = True Then
            Horodate()
            Editeur.AppendText("<--: " & frame & vbCrLf)
        End If
        ' Recv keeps one element after a failure (SendEIP and Explore_Tags test its length).
        ReDim Recv(0)
        probleme = False
        ReplyOk = False
        TimeOut.Enabled = True
        clientTCP.SendBin(TxtToarByte(frame))
        Do
            Application.DoEvents()
        Loop Until ReplyOk Or probleme
        If probleme Then Return False
        ' Command 65 and status (bytes 8-11) zero, handle (bytes 4-7) nonzero.
        If Recv.Length < 24 OrElse Recv(0) <> &H65 OrElse Recv(8) Or Recv(9) Or Recv(10) Or Recv(11) Then
            probleme = True
            Return False
        End If
        SessionID = arByteToHex(Recv).Substring(8, 8)
        Vsid = Val("&h" & SessionID)
        If Vsid = 0 Then
            probleme = True
            Return False
        End If
        EIPSession.Text = SwapHexBytes(SessionID)
        Return True
    End Function

    ''' <summary>Texte hex nettoyé, complété à gauche par des zéros ou tronqué à n chiffres</summary>
    Private Function Hx(ByVal t As String, ByVal n As Integer) As String
        Return Strings.Right(StrDup(n, "0") & FilterBinary(t), n)
    End Function

    ''' <summary>Case hex : 2 chiffres jusqu'à 0xFF, sinon 4 ; vide reste vide</summary>
    Private Function NormHex(ByVal t As String) As String
        Dim f As String = FilterBinary(t)
        If f = "" Then Return ""
        Return Hx(f, If(f.Length <= 2, 2, 4))
    End Function

    ''' <summary>Segment logique : 8 bits (p8) jusqu'à FF, sinon 16 bits (p16, pad, valeur swappée)</summary>
    Private Function Seg(ByVal p8 As String, ByVal p16 As String, ByVal t As String) As String
        If FilterBinary(t).Length <= 2 Then Return p8 & Hx(t, 2)
        Return p16 & "00" & SwapHexBytes(Hx(t, 4))
    End Function

    ''' <summary>Req Path classe/instance/attribut ; l'attribut vide est omis (ex. 01 Get_Attributes_All)</summary>
    Private Function CipPath() As String
        CipPath = Seg("20", "21", CIPClass.Text) & Seg("24", "25", CIPInstance.Text)
        If CIPAttribut.Text.Trim <> "" Then CipPath &= Seg("30", "31", CIPAttribut.Text)
    End Function

    ''' <summary>Trame EtherNet/IP construite à partir des cases de l'onglet CIP (tailles réécrites dans les cases)</summary>
    Private Function Build_CIP() As String
        Dim cmd As String = Hx(EIPCommand.Text, 4)
        Dim csd As String = String.Empty
        Select Case cmd
            Case "0065" ' RegisterSession : version de protocole et options
                csd = SwapHexBytes(Hx(CSD_Protocol.Text, 4)) & SwapHexBytes(Hx(CSD_Option.Text, 4))
            Case "006F", "0070" ' SendRRData / SendUnitData : 2 items, le 2e porte la requête CIP
                Dim cip, svc As String
                svc = Hx(CIPService.Text, 2)
                If GroupCIP_CIA.Visible Then
                    Dim path As String = CipPath()
                    CIPRPSize.Text = (path.Length \ 4).ToString("X2")
                    cip = svc & CIPRPSize.Text & path & FilterBinary(ListCIP.Text)
                Else
                    ' Segment symbolique ANSI (91) : nom du tag complété à un nombre pair d'octets
                    Dim name As String = ListTagName.Text.Trim
                    ListTagName_TextChanged(Nothing, Nothing)
                    cip = svc & CIPPath_Size.Text & "91" & CIPData_Size.Text & TxtToHex(name) & If(name.Length Mod 2 = 1, "00", "")
                    If svc = "4D" Then cip &= Hx(CIPData_Type.Text, 2) & "00"
                    cip &= SwapHexBytes(Hx(CIPQty.Text, 4))
                    If svc = "4D" Then cip &= Hx(CIPData_Value.Text, ((FilterBinary(CIPData_Value.Text).Length + 1) \ 2) * 2)
                End If
                EIPItem2L.Text = (cip.Length \ 2).ToString("X4")
                Dim n As Integer = Val("&h" & Hx(EIPItem1L.Text, 4))
                csd = SwapHexBytes(Hx(EIPInterface.Text, 8)) & SwapHexBytes(Hx(EIPTimeout.Text, 4)) & SwapHexBytes(Hx(EIPItems.Text, 4)) &
                      SwapHexBytes(Hx(EIPItem1.Text, 4)) & SwapHexBytes(Hx(EIPItem1L.Text, 4)) & If(n > 0, SwapHexBytes(Hx(EIPItem1Data.Text, 2 * n)), "") &
                      SwapHexBytes(Hx(EIPItem2.Text, 4)) & SwapHexBytes(EIPItem2L.Text) & cip
        End Select
        ' En-tête de 24 octets, champs affichés big-endian et envoyés little-endian
        EIPlength.Text = (csd.Length \ 2).ToString("X4")
        Return SwapHexBytes(cmd) & SwapHexBytes(EIPlength.Text) & SwapHexBytes(Hx(EIPSession.Text, 8)) & SwapHexBytes(Hx(EIPStatus.Text, 8)) &
               SwapHexBytes(Hx(EIPSender.Text, 16)) & SwapHexBytes(Hx(EIPOption.Text, 8)) & csd
    End Function

    Private Sub EIPCommand_TextChanged(sender As Object, e As EventArgs) Handles EIPCommand.TextChanged
        Dim c As String = Hx(EIPCommand.Text, 4)
        ' CIPCmd65 recouvre CIPCmd2items : un seul des deux est visible (Visible se lit False tant que
        ' l'onglet est caché, d'où les variables)
        Dim rr As Boolean = (c = "006F" Or c = "0070")
        CIPCmd65.Visible = (c = "0065")
        CIPCmd2items.Visible = rr
        GroupCIP_CSD.Visible = rr Or c = "0065"
        GroupCIP_Service.Visible = rr
        Select Case c
            Case "0004" : LabCommand.Text = "List Services"
            Case "0063" : LabCommand.Text = "List Identity"
            Case "0064" : LabCommand.Text = "List Interfaces"
            Case "0065" : LabCommand.Text = "Register Session"
            Case "0066" : LabCommand.Text = "UnRegister Session"
            Case "006F" : LabCommand.Text = "Send RR Data"
            Case "0070" : LabCommand.Text = "Send Unit Data"
            Case Else : LabCommand.Text = ""
        End Select
    End Sub

    Private Sub CIPService_TextChanged(sender As Object, e As EventArgs) Handles CIPService.TextChanged
        Dim s As String = Hx(CIPService.Text, 2)
        ' Services tag (lecture 4C, écriture 4D) : chemin symbolique au lieu de classe/instance/attribut
        Dim tag As Boolean = (s = "4C" Or s = "4D")
        GroupCIP_CIA.Visible = Not tag
        GroupCIP_TagName.Visible = tag
        CIPData_Type.Visible = (s = "4D")
        LabFlecheType.Visible = (s = "4D")
        CIPData_Value.Visible = (s = "4D")
        Select Case s
            Case "01" : LabService.Text = "Get Attributes All"
            Case "05" : LabService.Text = "Reset"
            Case "0E" : LabService.Text = "Get Attribut Single"
            Case "10" : LabService.Text = "Set Attribut Single"
            Case "4C" : LabService.Text = "Read Tag"
            Case "4D" : LabService.Text = "Write Tag"
            Case Else : LabService.Text = ""
        End Select
    End Sub

    Private Sub CIPClass_TextChanged(sender As Object, e As EventArgs) Handles CIPClass.TextChanged
        Select Case Hx(CIPClass.Text, 2)
            Case "01" : LabClass.Text = "Identity"
            Case "02" : LabClass.Text = "Message Router"
            Case "04" : LabClass.Text = "Assembly"
            Case "06" : LabClass.Text = "Connection Manager"
            Case "F5" : LabClass.Text = "TCP/IP Interface"
            Case "F6" : LabClass.Text = "Ethernet Link"
            Case Else : LabClass.Text = ""
        End Select
        CIPRPSize.Text = (CipPath().Length \ 4).ToString("X2")
    End Sub

    Private Sub CIPInstance_TextChanged(sender As Object, e As EventArgs) Handles CIPInstance.TextChanged
        ' Au-delà de FF l'instance passe en segment 16 bits (25) : le Req Path grandit d'un mot
        CIPInstance.Tag = If(FilterBinary(CIPInstance.Text).Length <= 2, "24", "25")
        CIPRPSize.Text = (CipPath().Length \ 4).ToString("X2")
    End Sub

    Private Sub CIPAttribut_Leave(sender As Object, e As EventArgs) Handles CIPAttribut.Leave, CIPInstance.Leave
        sender.Text = NormHex(sender.Text)
        CIPRPSize.Text = (CipPath().Length \ 4).ToString("X2")
    End Sub

    Private Sub EIPItem1Data_Leave(sender As Object, e As EventArgs) Handles EIPItem1Data.Leave
        EIPItem1Data.Text = Hx(EIPItem1Data.Text, ((FilterBinary(EIPItem1Data.Text).Length + 1) \ 2) * 2)
    End Sub

    Private Sub ListCIP_Leave(sender As Object, e As EventArgs) Handles ListCIP.Leave
        ' Majuscules sans espaces ; un caractère non hex ou un nombre impair de chiffres reste rouge
        ListCIP.Text = ListCIP.Text.Replace(" ", "").ToUpper
    End Sub

    Private Sub CIPBox_Click(sender As Object, e As EventArgs) Handles CIPAttribut.Click, CIPClass.Click, CIPInstance.Click, CIPService.Click, ListCIP.Click
        ' Sélectionne le texte pour le remplacer en tapant
        sender.SelectAll()
    End Sub

    Private Sub ListCIP_TextChanged(sender As Object, e As EventArgs) Handles ListCIP.TextChanged
        ' Rouge : Bt_SendCIP_Click refuse d'envoyer
        Dim t As String = ListCIP.Text.Replace(" ", "")
        If FilterBinary(t).Length <> t.Length Or t.Length Mod 2 = 1 Then
            ListCIP.ForeColor = Color.Red
        Else
            ListCIP.ForeColor = Color.White
        End If
    End Sub

    Private Sub ListTagName_TextChanged(sender As Object, e As EventArgs) Handles ListTagName.TextChanged
        ' Data Size = longueur du nom ; Path Size en mots (91, taille, nom complété à un nombre pair d'octets)
        Dim n As Integer = ListTagName.Text.Trim.Length
        CIPData_Size.Text = n.ToString("X2")
        CIPPath_Size.Text = ((2 + n + n Mod 2) \ 2).ToString("X2")
    End Sub

    ''' <summary>Liste d'aide Form2 (comme LabFlecheFins_Click) : le code de la ligne choisie va dans la case</summary>
    Private Sub AideCodes(ByVal box As TextBox, ByVal lignes() As String)
        Form2.LB.Items.Clear()
        Form2.LB.Items.AddRange(lignes)
        Form2.Top = MousePosition.Y
        Form2.Left = MousePosition.X
        Form2.Width = 400
        Form2.LB.Width = 360
        Form2.Height = 300
        Form2.LB.Height = 250
        Commun.Selection = ""
        Form2.ShowDialog()
        ' Le code est le premier mot de la ligne ; les TextChanged mettent à jour les libellés
        If Commun.Selection <> "" Then box.Text = Commun.Selection.Split(" "c)(0)
        Commun.Selection = ""
    End Sub

    Private Sub LabFlecheCmd_Click(sender As Object, e As EventArgs) Handles LabFlecheCmd.Click
        AideCodes(EIPCommand, {"0004 List Services", "0065 Register Session", "0066 UnRegister Session", "006F Send RR Data"})
    End Sub

    Private Sub LabFlecheService_Click(sender As Object, e As EventArgs) Handles LabFlecheService.Click
        AideCodes(CIPService, {"01 Get Attributes All", "05 Reset", "0E Get Attribut Single", "10 Set Attribut Single",
                               "4C Read Tag (tag name)", "4D Write Tag (tag name)"})
    End Sub

    Private Sub LabFlecheClass_Click(sender As Object, e As EventArgs) Handles LabFlecheClass.Click
        AideCodes(CIPClass, {"01 Identity", "02 Message Router", "04 Assembly", "06 Connection Manager", "F5 TCP/IP Interface", "F6 Ethernet Link"})
    End Sub

    Private Sub LabFlecheAttribut_Click(sender As Object, e As EventArgs) Handles LabFlecheAttribut.Click
        AideCodes(CIPAttribut, IdentityAttributes)
    End Sub

    Private Sub LabFlecheType_Click(sender As Object, e As EventArgs) Handles LabFlecheType.Click
        AideCodes(CIPData_Type, {"C1 BOOL", "C2 SINT", "C3 INT", "C4 DINT", "C5 LINT", "C6 USINT", "C7 UINT", "C8 UDINT", "C9 ULINT",
                                 "CA REAL", "CB LREAL", "D0 STRING", "D1 BYTE", "D2 WORD", "D3 DWORD", "D4 LWORD"})
    End Sub

    ''' <summary>Attributs de l'objet Identity (classe 01), pour les onglets CIP et Msg Service</summary>
    Private ReadOnly IdentityAttributes() As String = {"01 Vendor ID", "02 Device Type", "03 Product Code", "04 Revision", "05 Status",
                                                       "06 Serial Number", "07 Product Name"}

End Class
