' Stand-in Modbus/TCP server (not a real device): on TCP 502, any unit ID, it serves 65536 holding
' registers, input registers, coils and discrete inputs (functions 01-06, 08, 0F, 10, 17) and its
' device identification (2B/0E), with the standard exception replies.
Module Modbus
    ReadOnly Registres(65535) As UShort, Entrees(65535) As UShort   ' holding, input registers
    ReadOnly Bobines(65535) As Boolean, Contacts(65535) As Boolean  ' coils, discrete inputs
    ' Objects 0-6: vendor name, product code, revision, vendor URL, product name, model name, application.
    ReadOnly Identification As String() = {"Stand-in", "MBTCP-1", "V1.0", "http://localhost/", "Modbus stand-in", "MBTCP-1", "tests"}

    Sub Start()
        For a As Integer = 0 To 65535
            Registres(a) = CUShort(a) : Entrees(a) = CUShort(2 * a And &HFFFF) : Contacts(a) = a Mod 2 = 1
        Next
        ServeurTcp(502, AddressOf Servir)
    End Sub

    Sub Servir(Client As TcpClient)
        Dim Flux = Client.GetStream()
        Do
            Dim Mbap = Lire(Flux, 7)   ' transaction, protocol, length, unit
            If Mbap Is Nothing Then Exit Do
            Dim Pdu = Lire(Flux, Math.Max(0, Mbap(4) * 256 + Mbap(5) - 1))
            If Pdu Is Nothing Then Exit Do
            If Mbap(2) <> 0 OrElse Mbap(3) <> 0 OrElse Pdu.Length = 0 Then Continue Do   ' not Modbus: no answer
            Dim Reponse As Byte()
            SyncLock Registres
                Reponse = Executer(Pdu)
            End SyncLock
            Dim Trame = Mbap.Take(4).Concat({CByte((Reponse.Length + 1) >> 8), CByte((Reponse.Length + 1) And &HFF), Mbap(6)}).Concat(Reponse).ToArray()
            Flux.Write(Trame, 0, Trame.Length)
        Loop
    End Sub

    ''' <summary>16-bit big-endian value at i, or -1 past the end.</summary>
    Function Mot(P As Byte(), i As Integer) As Integer
        Return If(i + 1 < P.Length, P(i) * 256 + P(i + 1), -1)
    End Function

    Function Refus(Fc As Byte, Code As Byte) As Byte()
        Return {CByte(Fc Or &H80), Code}
    End Function

    Function Executer(P As Byte()) As Byte()
        Dim Fc As Byte = P(0), Adresse As Integer = Mot(P, 1), Nombre As Integer = Mot(P, 3)
        Select Case Fc
            Case 1, 2   ' read coils / discrete inputs
                If Nombre < 1 OrElse Nombre > 2000 Then Return Refus(Fc, 3)
                If Adresse + Nombre > 65536 Then Return Refus(Fc, 2)
                Dim Bits = If(Fc = 1, Bobines, Contacts), Octets(((Nombre + 7) \ 8) - 1) As Byte
                For i As Integer = 0 To Nombre - 1
                    If Bits(Adresse + i) Then Octets(i \ 8) = Octets(i \ 8) Or CByte(1 << (i Mod 8))
                Next
                Return {Fc, CByte(Octets.Length)}.Concat(Octets).ToArray()
            Case 3, 4   ' read holding / input registers
                If Nombre < 1 OrElse Nombre > 125 Then Return Refus(Fc, 3)
                If Adresse + Nombre > 65536 Then Return Refus(Fc, 2)
                Return {Fc, CByte(2 * Nombre)}.Concat(Valeurs(If(Fc = 3, Registres, Entrees), Adresse, Nombre)).ToArray()
            Case 5   ' write single coil: FF00 on, 0000 off
                If P.Length <> 5 OrElse (Nombre <> &HFF00 AndAlso Nombre <> 0) Then Return Refus(Fc, 3)
                Bobines(Adresse) = Nombre = &HFF00
                Return P
            Case 6   ' write single register
                If P.Length <> 5 Then Return Refus(Fc, 3)
                Registres(Adresse) = CUShort(Nombre)
                Return P
            Case 8   ' diagnostics: the request comes back
                Return P
            Case &HF   ' write multiple coils
                If Nombre < 1 OrElse Nombre > 1968 OrElse P.Length < 6 OrElse P(5) <> (Nombre + 7) \ 8 OrElse P.Length <> 6 + P(5) Then Return Refus(Fc, 3)
                If Adresse + Nombre > 65536 Then Return Refus(Fc, 2)
                For i As Integer = 0 To Nombre - 1
                    Bobines(Adresse + i) = (P(6 + i \ 8) >> (i Mod 8) And 1) = 1
                Next
                Return P.Take(5).ToArray()
            Case &H10   ' write multiple registers
                If Nombre < 1 OrElse Nombre > 123 OrElse P.Length < 6 OrElse P(5) <> 2 * Nombre OrElse P.Length <> 6 + P(5) Then Return Refus(Fc, 3)
                If Adresse + Nombre > 65536 Then Return Refus(Fc, 2)
                Ecrire(P, 6, Adresse, Nombre)
                Return P.Take(5).ToArray()
            Case &H17   ' read/write multiple registers: the write is done first
                Dim Cible As Integer = Mot(P, 5), NbEcrits As Integer = Mot(P, 7)
                If Nombre < 1 OrElse Nombre > 125 OrElse NbEcrits < 1 OrElse NbEcrits > 121 OrElse P.Length < 10 OrElse P(9) <> 2 * NbEcrits OrElse P.Length <> 10 + P(9) Then Return Refus(Fc, 3)
                If Adresse + Nombre > 65536 OrElse Cible + NbEcrits > 65536 Then Return Refus(Fc, 2)
                Ecrire(P, 10, Cible, NbEcrits)
                Return {Fc, CByte(2 * Nombre)}.Concat(Valeurs(Registres, Adresse, Nombre)).ToArray()
            Case &H2B   ' encapsulated interface: only 0E, read device identification
                If P.Length < 2 OrElse P(1) <> &HE Then Return Refus(Fc, 1)
                If P.Length <> 4 OrElse P(2) < 1 OrElse P(2) > 4 Then Return Refus(Fc, 3)
                Dim Dernier As Integer = If(P(2) = 1, 2, 6), Premier As Integer = If(P(3) > Dernier, 0, P(3))
                If P(2) = 4 Then   ' one object
                    If P(3) > 6 Then Return Refus(Fc, 2)
                    Premier = P(3) : Dernier = P(3)
                End If
                Dim Objets As New List(Of Byte) From {Fc, &HE, P(2), &H82, 0, 0, CByte(Dernier - Premier + 1)}   ' regular level, individual access; nothing follows
                For Id As Integer = Premier To Dernier
                    Objets.AddRange({CByte(Id), CByte(Identification(Id).Length)})
                    Objets.AddRange(Encoding.ASCII.GetBytes(Identification(Id)))
                Next
                Return Objets.ToArray()
            Case Else
                Return Refus(Fc, 1)
        End Select
    End Function

    Function Valeurs(Table As UShort(), Adresse As Integer, Nombre As Integer) As Byte()
        Return Table.Skip(Adresse).Take(Nombre).SelectMany(Function(v) {CByte(v >> 8), CByte(v And &HFF)}).ToArray()
    End Function

    Sub Ecrire(P As Byte(), Debut As Integer, Adresse As Integer, Nombre As Integer)
        For i As Integer = 0 To Nombre - 1
            Registres(Adresse + i) = CUShort(Mot(P, Debut + 2 * i))
        Next
    End Sub
End Module
