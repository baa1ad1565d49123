' Stand-in NetBIOS name service (not a real machine): on UDP 137 it answers a node status request
' (NBSTAT) for "*" or for its own name with its name table.
Module NetBios
    Const Machine As String = "STANDIN-PC", Groupe As String = "WORKGROUP"
    ' Name table: name, suffix, flags (04 = active unique, 84 = active group).
    ReadOnly Noms As (Nom As String, Suffixe As Byte, Drapeaux As Byte)() = {(Machine, 0, 4), (Machine, &H20, 4), (Groupe, 0, &H84)}

    Sub Start()
        ServeurUdp(137, AddressOf Repondre)
    End Sub

    Function Repondre(R As Byte(), Distant As IPEndPoint) As Byte()
        ' a query with one question: a 32-byte encoded name, type NBSTAT (21), class IN
        If R.Length < 50 OrElse (R(2) And &HF8) <> 0 OrElse R(5) <> 1 OrElse R(12) <> 32 OrElse R(46) <> 0 OrElse R(47) <> &H21 Then Return Nothing
        If R.Skip(13).Take(32).Any(Function(b) b < &H41 OrElse b > &H50) Then Return Nothing
        Dim Nom As New String(Enumerable.Range(0, 16).Select(Function(i) ChrW((R(13 + 2 * i) - &H41) * 16 + R(14 + 2 * i) - &H41)).ToArray())
        If Nom.TrimEnd(ChrW(0)) <> "*" AndAlso Not Nom.Substring(0, 15).TrimEnd().Equals(Machine, StringComparison.OrdinalIgnoreCase) Then Return Nothing
        Dim Donnees As New List(Of Byte) From {CByte(Noms.Length)}
        For Each N In Noms
            Donnees.AddRange(Encoding.ASCII.GetBytes(N.Nom.PadRight(15)))
            Donnees.AddRange({N.Suffixe, N.Drapeaux, CByte(0)})
        Next
        Donnees.AddRange(New Byte(45) {})   ' statistics, unit ID 00-00-00-00-00-00
        ' header: same ID, authoritative response, one answer; the answer repeats the question's name
        Return R.Take(2).Concat(New Byte() {&H84, 0, 0, 0, 0, 1, 0, 0, 0, 0}).Concat(R.Skip(12).Take(34)) _
            .Concat(New Byte() {0, &H21, 0, 1, 0, 0, 0, 0, CByte(Donnees.Count >> 8), CByte(Donnees.Count And &HFF)}).Concat(Donnees).ToArray()
    End Function
End Module
