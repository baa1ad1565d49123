Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>Vrai pour une chaîne hexa non vide de longueur paire, par exemple "0A1F"</summary>
    Private Function HexOk(ByVal t As String) As Boolean
        Return t <> "" And t.Length Mod 2 = 0 And FilterBinary(t) = t.ToUpper
    End Function

    ''' <summary>Historique des 5 dernières requêtes : le texte passe en tête s'il n'y est pas déjà</summary>
    Private Sub Historique(ByVal L As ComboBox)
        If L.Text = "" Or L.Items.Contains(L.Text) Then Exit Sub
        Dim t As String = L.Text
        For i As Integer = 4 To 1 Step -1
            L.Items(i) = L.Items(i - 1)
        Next
        L.Items(0) = t
        L.Text = t
    End Sub

    ''' <summary>Envoie la requête une fois; sa réponse devient la réponse attendue (AnalyseBoosterRep)</summary>
    Private Sub BtTeach_Click(sender As Object, e As EventArgs) Handles BtTeach.Click
        If Not HexOk(ListBooster.Text) Then Exit Sub
        If Not Connected Then
            PanelStart.BackColor = Color.Red
            Exit Sub
        End If
        Historique(ListBooster)
        BoosterbReq = TxtToarByte(ListBooster.Text)
        RepBooster.Text = ""
        Horodate()
        Editeur.AppendText("<--: " & ListBooster.Text & vbCrLf)
        BoostWaitResponse = True
        TimeOut.Enabled = True
        SendBin(BoosterbReq)
    End Sub

    Private Sub BtBoost_CheckedChanged(sender As Object, e As EventArgs) Handles BtBoost.CheckedChanged
        If BtBoost.Checked Then
            If Not Connected Then PanelStart.BackColor = Color.Red
            If Not HexOk(RepBooster.Text) Then Editeur.AppendText("[!]: Teach the response first" & vbCrLf)
            ' Un refus décoche le bouton, ce qui repasse ici par la branche Else sans compte rendu
            If Not (Connected And HexOk(ListBooster.Text) And HexOk(RepBooster.Text)) Then
                BtBoost.Checked = False
                Exit Sub
            End If
            BoosterbReq = TxtToarByte(ListBooster.Text)
            BoosterbRep = TxtToarByte(RepBooster.Text)
            CptBoosterReq = 0
            CptBoosterResp = 0
            CptBoostResp.ForeColor = CptBoostReq.ForeColor
            BoostWaitResponse = False
            TimBooster.Enabled = True
            ' Le premier tick affiche les compteurs à 0 et envoie la première requête
            TimBooster_Tick(sender, e)
        ElseIf TimBooster.Enabled Then
            TimBooster.Enabled = False
            BoostWaitResponse = False
            TimBooster_Tick(sender, e)
            Horodate()
            Editeur.AppendText("[!]: Boost stopped: " & CptBoosterReq & " requests, " & CptBoosterResp & " responses" & vbCrLf)
        End If
        BtTeach.Enabled = Not BtBoost.Checked
        ListBooster.Enabled = Not BtBoost.Checked
    End Sub

    Private Sub BoostSend()
        ' Arrêt avant le dépassement de capacité du compteur
        If CptBoosterReq = Integer.MaxValue Then BtBoost.Checked = False : Exit Sub
        CptBoosterReq += 1
        BoostWaitResponse = True
        TimeOut.Enabled = True
        SendBin(BoosterbReq)
    End Sub

    ''' <summary>Compteurs rafraîchis chaque seconde</summary>
    Private Sub TimBooster_Tick(sender As Object, e As EventArgs) Handles TimBooster.Tick
        CptBoostReq.Text = CptBoosterReq
        CptBoostResp.Text = CptBoosterResp
        If Not Connected Then BtBoost.Checked = False
        ' Relance après une réponse perdue (TimeoutGeneral a effacé BoostWaitResponse)
        If BtBoost.Checked And Not BoostWaitResponse Then BoostSend()
    End Sub

    Private Sub AnalyseBoosterRep()
        If BtBoost.Checked Then
            BoostWaitResponse = False
            CptBoosterResp += 1
            If Reply <> arByteToHex(BoosterbRep) Then
                Horodate()
                Editeur.AppendText("-->: " & Reply & "  [!]: response #" & CptBoosterResp & " differs from the taught response" & vbCrLf)
                CptBoostResp.ForeColor = Color.Red
            End If
            BoostSend()
        ElseIf BoostWaitResponse Then      ' réponse au Teach (une réponse tardive après le Boost est ignorée)
            BoostWaitResponse = False
            RepBooster.Text = Reply
            Horodate()
            Editeur.AppendText("-->: " & Reply & vbCrLf)
            If OptionAscii.Checked Then
                If OptionTimeStamp.Checked Then Editeur.AppendText("       ")
                Editeur.AppendText("Asc: " & HexToAsc(Reply) & vbCrLf)
            End If
        End If
    End Sub

    Private Sub ListBooster_TextChanged(sender As Object, e As EventArgs) Handles ListBooster.TextChanged
        Dim Ok As Boolean = HexOk(ListBooster.Text)
        ListBooster.ForeColor = If(Ok, Color.White, Color.Red)
        BoostAscii.Text = If(Ok, HexToAsc(ListBooster.Text), "")
    End Sub

    ''' <summary>Entrée lance le Teach (le texte peut être de l'ASCII que LabConvert convertit en hexa)</summary>
    Private Sub ListBooster_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ListBooster.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            BtTeach_Click(sender, e)
        End If
    End Sub

    Private Sub RepBooster_TextChanged(sender As Object, e As EventArgs) Handles RepBooster.TextChanged
        BoostRepAscii.Text = If(HexOk(RepBooster.Text), HexToAsc(RepBooster.Text), "")
    End Sub

    ''' <summary>Un clic sur un compteur le remet à zéro</summary>
    Private Sub CptBoost_Click(sender As Object, e As EventArgs) Handles CptBoostReq.Click, CptBoostResp.Click
        If sender Is CptBoostReq Then CptBoosterReq = 0 Else CptBoosterResp = 0
        sender.Text = "0"
    End Sub

    ''' <summary>Convertit le texte ASCII de la requête en hexa</summary>
    Private Sub LabConvert_Click(sender As Object, e As EventArgs) Handles LabConvert.Click
        ListBooster.Text = TxtToHex(ListBooster.Text)
    End Sub

End Class
