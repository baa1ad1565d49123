Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Octets de la requête du Terminal. Ascii : les jetons de Ctrl ("&lt;CR&gt;") et "&lt;HH&gt;" deviennent
    ''' l'octet, inverse de HexToCtrlCarac. Hex : chiffres hexa, espaces permis. Nothing si vide ou impair.
    ''' </summary>
    Private Function TermRequestBytes() As Byte()
        Dim t As String = ListTerm.Text
        Dim b As New List(Of Byte)
        If SelectionTermBin.Checked Then
            t = FilterBinary(t)
            If t.Length Mod 2 = 1 Then
                ListTerm.ForeColor = Color.Red
                Return Nothing
            End If
            b.AddRange(TxtToarByte(t))
        Else
            Dim i As Integer = 0
            Do While i < t.Length
                Dim j As Integer = t.IndexOf(">", i)
                Dim jeton As String = If(t(i) = "<" And j > i, t.Substring(i, j - i + 1).ToUpper, "")
                Dim d As Integer = -1
                For c As Integer = 0 To 31
                    If Ctrl(c) = jeton Then d = c
                Next
                If d < 0 And jeton.Length = 4 AndAlso FilterBinary(jeton).Length = 2 Then d = Convert.ToByte(jeton.Substring(1, 2), 16)
                If d < 0 Then
                    b.Add(Asc(t(i)))
                    i += 1
                Else
                    b.Add(d)
                    i = j + 1
                End If
            Loop
        End If
        If b.Count = 0 Then Return Nothing
        Return b.ToArray
    End Function

    ''' <summary>Affichage des octets : hexa (Hex), noms des caractères de contrôle (Cr Lf) ou texte brut</summary>
    Private Function TermText(ByVal b() As Byte) As String
        If OptionBin.Checked Then Return arByteToHexSpace(b)
        If AfficheCrLf.Checked Then Return HexToCtrlCarac(arByteToHex(b))
        Return arByteToAsc(b)
    End Function

    ''' <summary>Envoie la requête du Terminal avec son écho; False si elle est vide ou invalide</summary>
    Private Function TermSend() As Boolean
        Dim b() As Byte = TermRequestBytes()
        If b Is Nothing Then Return False
        If OptionEcho.Checked Then
            Horodate()
            Editeur.AppendText("<--: " & TermText(b) & vbCrLf)
        End If
        ' Pas de TimeOut : un terminal peut ne jamais répondre
        SendBin(b)
        Return True
    End Function

    Private Sub Bt_SendTerm_Click(sender As Object, e As EventArgs) Handles Bt_SendTerm.Click
        If Not Connected Then
            PanelStart.BackColor = Color.Red
            Exit Sub
        End If
        If Not TermSend() Then Exit Sub
        Historique(ListTerm)
        ' SaveParameters enregistre les tableaux du mode, pas ListTerm.Items
        For i As Integer = 0 To 4
            If SelectionTermBin.Checked Then ListRequeteBin(i) = ListTerm.Items(i) Else ListRequeteAscii(i) = ListTerm.Items(i)
        Next
    End Sub

    ''' <summary>Insère le caractère de contrôle du bouton au curseur : "&lt;CR&gt;" en Ascii, "0D" en Hex</summary>
    Private Sub BtTermCtrl_Click(sender As Object, e As EventArgs) Handles BtEsc.Click, BtTab.Click, BtAck.Click, BtEnq.Click, BtEot.Click, BtEtx.Click, BtStx.Click, BtLf.Click, BtCr.Click
        Dim d As Integer = sender.Tag     ' code du caractère, par exemple 13 pour BtCr
        Dim c As String = If(SelectionTermBin.Checked, d.ToString("X2"), Ctrl(d))
        ' Après un clic dans la liste tout est sélectionné : le caractère s'ajoute alors après la sélection
        Dim p As Integer = ListTerm.SelectionStart + ListTerm.SelectionLength
        ListTerm.Text = ListTerm.Text.Insert(p, c)
        ListTerm.Focus()
        ListTerm.Select(p + c.Length, 0)
    End Sub

    Private Sub ClearListTerm_Click(sender As Object, e As EventArgs) Handles ClearListTerm.Click
        ListTerm.Text = ""
    End Sub

    ''' <summary>Un clic sélectionne la requête pour la remplacer en tapant</summary>
    Private Sub ListTerm_Click(sender As Object, e As EventArgs) Handles ListTerm.Click
        ListTerm.SelectAll()
    End Sub

    ''' <summary>Entrée envoie la requête</summary>
    Private Sub ListTerm_KeyDown(sender As Object, e As KeyEventArgs) Handles ListTerm.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Bt_SendTerm_Click(sender, e)
        End If
    End Sub

    ''' <summary>En mode Hex, seuls les chiffres hexa et l'espace sont acceptés</summary>
    Private Sub ListTerm_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ListTerm.KeyPress
        If SelectionTermBin.Checked And e.KeyChar > " " And Not Uri.IsHexDigit(e.KeyChar) Then e.Handled = True
    End Sub

    ''' <summary>Une requête reprise de l'historique : le curseur va à la fin pour la compléter</summary>
    Private Sub ListTerm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListTerm.SelectedIndexChanged
        ListTerm.Select(ListTerm.Text.Length, 0)
    End Sub

    ''' <summary>Aperçu de la requête sous la liste : octets en hexa (Ascii) ou caractères (Hex); rouge si invalide</summary>
    Private Sub ListTerm_TextChanged(sender As Object, e As EventArgs) Handles ListTerm.TextChanged
        ListTerm.ForeColor = Color.White
        Dim b() As Byte = TermRequestBytes()
        LabTerm.Text = If(b Is Nothing, "", If(SelectionTermBin.Checked, HexToCtrlCarac(arByteToHex(b)), arByteToHexSpace(b)))
    End Sub

    ''' <summary>Chaque mode garde sa requête et sa liste de 5 requêtes (ListRequeteAscii / ListRequeteBin)</summary>
    Private Sub SelectionTerm_CheckedChanged(sender As Object, e As EventArgs) Handles SelectionTermAscii.CheckedChanged, SelectionTermBin.CheckedChanged
        ' Déclenché aussi pendant InitializeComponent, avant que Form1_Load crée les 5 éléments
        If Not sender.Checked Or ListTerm.Items.Count < 5 Then Exit Sub
        Dim t As String = ListTerm.Text
        For i As Integer = 0 To 4
            ListTerm.Items(i) = If(If(SelectionTermBin.Checked, ListRequeteBin(i), ListRequeteAscii(i)), "")
        Next
        If SelectionTermBin.Checked Then RequeteAscii = t : ListTerm.Text = RequeteBin Else RequeteBin = t : ListTerm.Text = RequeteAscii
    End Sub

    Private Sub OptionTermSendCycle_CheckedChanged(sender As Object, e As EventArgs) Handles OptionTermSendCycle.CheckedChanged, CycleTerm.TextChanged
        TimCycleTerm.Interval = Math.Max(10, CInt(Val(CycleTerm.Text)))
        TimCycleTerm.Enabled = OptionTermSendCycle.Checked
        If OptionTermSendCycle.Checked And Not Connected Then PanelStart.BackColor = Color.Red
    End Sub

    Private Sub TimCycleTerm_Tick(sender As Object, e As EventArgs) Handles TimCycleTerm.Tick
        ' Skips while a reply is received: TermSend clears Recv before TimRcv analyses it.
        If TabC.SelectedTab.Name = "Terminal" And Connected And Not Receiving Then TermSend()
    End Sub

    Private Sub AnalyseTerminalrep()
        Horodate()
        Editeur.AppendText("-->: " & TermText(Recv) & vbCrLf)
        ' Réponse automatique (serveur ou UDP) : la requête en cours répond à chaque message reçu
        If OptionAutoReply.Checked And OptionAutoReply.Enabled Then TermSend()
    End Sub

End Class
