' Stand-in TCP/UDP message service (not a real device): on UDP and TCP 64000 it answers
' Get_Attribute_Single on the Identity object (the EtherNet/IP stand-in's identity) and Read NX object
' from a small object table; any other request gets a CIP general status.
Module MsgService
    ' NX objects: unit number, index, subindex -> value.
    ReadOnly Objets As New Dictionary(Of (UShort, UShort, Byte), Byte()) From {
        {(1US, &H1000US, CByte(1)), {&H34, &H12}}, {(1US, &H1000US, CByte(2)), {&H78, &H56, &H34, &H12}}, {(2US, &H6000US, CByte(1)), {1}}}

    Sub Start()
        ServeurUdp(64000, Function(R, Distant) Repondre(R))
        ServeurTcp(64000, Sub(Client)
                              Dim Flux = Client.GetStream()
                              Do
                                  Dim Tete = Lire(Flux, 6)   ' sequence, reserved, data size
                                  If Tete Is Nothing Then Exit Do
                                  Dim Corps = Lire(Flux, BitConverter.ToUInt16(Tete, 4))
                                  If Corps Is Nothing Then Exit Do
                                  Dim Reponse = Repondre(Tete.Concat(Corps).ToArray())
                                  If Reponse IsNot Nothing Then Flux.Write(Reponse, 0, Reponse.Length)
                              Loop
                          End Sub)
    End Sub

    ''' <summary>Command: sequence (2), reserved (2), size (2), reserved (1), service (1), class (2),
    ''' instance (2), attribute (2, when the service has one), data. Response: sequence, size, reserved,
    ''' service + 80, general status, additional status size (0), data.</summary>
    Function Repondre(R As Byte()) As Byte()
        If R.Length < 12 Then Return Nothing
        Dim Service As Byte = R(7), Classe As Integer = BitConverter.ToUInt16(R, 8), Instance As Integer = BitConverter.ToUInt16(R, 10)
        Dim Statut As Byte = 0, Donnees As Byte() = {}
        Select Case Classe
            Case 1   ' Identity
                If Instance <> 1 Then
                    Statut = &H16   ' object does not exist
                ElseIf Service <> &HE Then
                    Statut = 8      ' service not supported
                Else
                    Donnees = If(R.Length >= 14, AttributIdentite(BitConverter.ToUInt16(R, 12)), Nothing)
                    If Donnees Is Nothing Then Statut = &H14 : Donnees = {}   ' attribute not supported
                End If
            Case &H74   ' NX configuration: Read NX object, data = unit (2), index (2), subindex (1), control (1)
                Dim Valeur As Byte() = Nothing
                If Instance <> 1 Then
                    Statut = &H16
                ElseIf Service <> &H33 Then
                    Statut = 8
                ElseIf R.Length < 18 Then
                    Statut = &H13   ' not enough data
                ElseIf Not Objets.TryGetValue((BitConverter.ToUInt16(R, 12), BitConverter.ToUInt16(R, 14), R(16)), Valeur) Then
                    Statut = &H16
                Else
                    Donnees = BitConverter.GetBytes(CUShort(Valeur.Length)).Concat(Valeur).ToArray()   ' size, value
                End If
            Case Else
                Statut = 5   ' path destination unknown
        End Select
        Dim Corps = New Byte() {0, Service Or &H80, Statut, 0}.Concat(Donnees).ToArray()
        Return R.Take(2).Concat(BitConverter.GetBytes(CUShort(Corps.Length))).Concat(Corps).ToArray()
    End Function
End Module
