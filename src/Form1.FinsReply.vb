Imports System.Net.Mail
Imports System.Net.Sockets
Imports System.Math
Imports System.String
Imports System.IO
Imports System.IO.Ports
Imports System.Array
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Environment
Imports System.Net.Mime.MediaTypeNames

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Declaration globale des variable

    'Click sur le bouton "?" pour donner l'index du Protocol FINS
    Private Sub LabFlecheFins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabFlecheFins.Click
        ' === Launch Form2 (HELP) ============================================================
        Form2.LB.Items.Clear()
        ' Each entry must keep its command starting at column 32, because the selection handler
        ' cuts it out at that fixed position.
        Form2.LB.Items.Add("0101 Memory Area Read (word) ex:0101820001000003                     (Read D1-2-3)")
        Form2.LB.Items.Add("0101 Memory Area Read (bit)  ex:0101300ADD0A0001                     (Read bit 10 from CIO2781=ADD)")
        Form2.LB.Items.Add("0102 Memory Area Write(word) ex:0102820001000002AAAABBBB             (write D1-2)")
        Form2.LB.Items.Add("0102 Memory Area Write (bit) ex:0102300ADD0A000101                   (write bit 10 at CIO2781)")
        Form2.LB.Items.Add("0103 Memory Area Fill        ex:0103820001000002CCCC                 (write CCCC to D1-2)")
        Form2.LB.Items.Add("0104 Multiple Mem Area Read  ex:010482000100B0000200                 (read D1 & CIO 0002)")
        Form2.LB.Items.Add("0105 Mem Area Transfer       ex:010582000100820024000002             (Copie D1-2 to D24-25)")

        Form2.LB.Items.Add("0201 Parameter Area Read     ex:0201801000000002                     (Read 2 words from PC Setup area)")
        Form2.LB.Items.Add("0202 Parameter Area Write    ex:020280100000000200000000             (write 0 & 0 to PC Setup)")
        Form2.LB.Items.Add("0203 Parameter Area Clear    ex:02038010000000020000                 (Clear 2 first words of PC Setup)")
        Form2.LB.Items.Add("0222 Create IO table         ex:02240000                             (Register IO table)")
        Form2.LB.Items.Add("0304 Program Area Protect    ex:030400000000000000FFFFFFFF31323334   (Protect prog with password <1234>)")
        Form2.LB.Items.Add("0305 Prog Protect Clear      ex:030500000000000000FFFFFFFF31323334   (Clear password protect <1234>)")
        Form2.LB.Items.Add("0306 Program Area Read       ex:0306FFFF000000000020                 (Read 32 bytes)")
        Form2.LB.Items.Add("0307 Program Area Write      ex:0307FFFF000000000210..data....       (write 210 bytes)")
        Form2.LB.Items.Add("0308 Program Area Clear      ex:0308FFFF00                           (write END only)")

        Form2.LB.Items.Add("0401 Change to RUN mode      ex:0401 ")
        Form2.LB.Items.Add("0402 Change to STOP mode     ex:0402 ")

        Form2.LB.Items.Add("0501 Controller Data Read    ex:050100 ")
        Form2.LB.Items.Add("0502 Connection Data Read    ex:050211                               (read type of unit n°1 (10+1)")

        Form2.LB.Items.Add("0601 Controller Status Read  ex:0601 ")

        Form2.LB.Items.Add("0620 Cycle Time Read         ex:062001                               (062000 initializes cycle time)")

        Form2.LB.Items.Add("0701 Clock Read              ex:0701 ")
        Form2.LB.Items.Add("0702 Clock Write             ex:07020405131630                       (set clock to 2004/5/13 16h30)")
        Form2.LB.Items.Add("0920 Message/Fal(s) read     ex:092001 ")
        Form2.LB.Items.Add("0C01 Access Right Acquire    ex:0C01FFFF ")
        Form2.LB.Items.Add("0C02 A. Right Forced Acquire ex:0C02FFFF ")
        Form2.LB.Items.Add("0C03 Access Right Release    ex:0C03FFFF ")
        Form2.LB.Items.Add("2101 Error Log Clear         ex:2101FFFF ")
        Form2.LB.Items.Add("2102 Error Log read          ex:210200000004                         (read record error 0-1-2 and 3)")
        Form2.LB.Items.Add("2201 File Name Read(CF card) ex:22018000000000140000")
        Form2.LB.Items.Add("2201 File Name Read(EM mem.) ex:22018001000000140000")
        Form2.LB.Items.Add("2202 Single File Read (CF)   ex:2202800041424320202020202E5458540000000000080000 (read 8 bytes of ABC.TXT) 3E0 max in Toolbus")
        Form2.LB.Items.Add("2203 Single File Write (CF)  ex:22038000000041424320202020202E545854000000000004010203040000 (write 4 bytes in ABC.TXT)")
        Form2.LB.Items.Add("2204 Memory Card Format (CF) ex:22048000 ")
        Form2.LB.Items.Add("2204 Memory Card Format (EM) ex:22048001 ")
        Form2.LB.Items.Add("2205 File Delete (CF)        ex:22058000000141424320202020202E5458540000")
        Form2.LB.Items.Add("2207 File Copy (CF/EM)       ex:2207800141424320202020202E5458548000000141424320202020202E5458540000 (copy ABC.TXT EM->CF)")
        Form2.LB.Items.Add("2208 File Name Change        ex:2208800041424320202020202E5458548000000144454620202020202E5458540000 (rename ABC->DEF.TXT)")
        Form2.LB.Items.Add("220A Memory Transf PLC to CF ex:220A0000820001000005800041424320202020202E5458540000 (copy DM1 to 5 to ABC.TXT of CF card")
        Form2.LB.Items.Add("220A Memory Transf CF to PLC ex:220A0001820001000005800041424320202020202E5458540000 (copy ABC.TXT from CF card to DM1-5")
        Form2.LB.Items.Add("220A Memory compare CF & PLC ex:220A0002820001000005800041424320202020202E5458540000 (compare CF\ABC.TXT with DM1 to 5")
        Form2.LB.Items.Add("220A Memory compare with EM  ex:220A0002820001000005800141424320202020202E5458540000 (compare EM\ABC.TXT with DM1 to 5")
        Form2.LB.Items.Add("220B Parameter Transf to CF  ex:220B0000801000000002800041424320202020202E5458540000 (copy 2 setup words to CF\ABC.TXT")
        Form2.LB.Items.Add("220C Program File transfer   ex:220C0000FFFF00000000FFFFFFFF800041424320202020202E545854 (save program to CF\ABC.TXT)")
        Form2.LB.Items.Add("2215 Create directory        ex:2215800000004D59444952202020202020200000 (create Directory MYDIR in CF card)")
        Form2.LB.Items.Add("2215 Delete directory        ex:2215800000014D59444952202020202020200000 (delete Directory MYDIR in CF card)")

        Form2.LB.Items.Add("2301 Forced SET              ex:23010002000130000000000031000004 (force 2 bits: SET bit CIO0.00 and RESET W0.04)")
        Form2.LB.Items.Add("2302 Forced SET/RESET Cancel ex:2302 ")
        ' The help window opens at the mouse pointer.
        Form2.Top = MousePosition.Y
        Form2.Left = MousePosition.X
        ' The window is sized so the longest example lines fit.
        Form2.Width = 1000
        Form2.LB.Width = 960
        Form2.Height = 600
        Form2.LB.Height = 540
        ' This is emptied before the dialog, so an empty value afterwards means the help was
        ' closed without a choice.
        Commun.Selection = ""
        Form2.ShowDialog()
        ' Chargement dans la ComboBox ListFINS
        If Commun.Selection <> "" Then
            Dim Example As String
            Dim Index As Integer
            LabFins.Text = Commun.Selection
            ' The help lines put the command example at column 32, right after "ex:", so this
            ' keeps the command and its trailing note. Any line shorter than 32 characters would
            ' throw here.
            Example = Commun.Selection.Substring(32)
            Index = Example.IndexOf(" ")
            If Index < 0 Then Index = Example.Length
            ' The command runs up to the first space. For "0401 Change to RUN mode      ex:0401 "
            ' this gives "0401". Lines with no note and no trailing space keep everything after
            ' "ex:".
            ListFINS.Text = (Example.Substring(0, Index))
            ListFINS.SelectionLength = 0
            ' This is cleared after use so a later opening does not reload an old choice.
            Commun.Selection = ""
        End If
    End Sub

    Private Sub AnalyseFINSrep()
        Horodate()
        Editeur.AppendText("-->: " & Reply & vbCrLf)
        If OptionAscii.Checked Then
            ' When a time stamp is on, the ASCII line is indented to line up under the reply line.
            If OptionTimeStamp.Checked Then Editeur.AppendText("       ")
            Editeur.AppendText("Asc: " & HexToAsc(Reply) & vbCrLf)
        End If
        'Envoi réponse sous forme de 2 vecteurs (cde et code réponse)
        '-----------------------------------------------------------
        ReponseFINS = String.Empty
        If SelectionUDP.Checked Then
            ' Over UDP the reply carries a 20-character header before the command code. At least 8
            ' more characters are needed for the command code and the response code.
            If Reply.Length < 20 + 8 Then Exit Sub
            ReponseFINS = Reply.Substring(20)
        Else
            ' Over TCP the payload starts at 52. The check asks for 60, which is 52 plus 8, so the
            ' command code and the response code are both present.
            If Reply.Length < 20 + 40 Then Exit Sub
            ReponseFINS = Reply.Substring(52)
        End If
        '---FINS ----[Code Res Err F.C]----
        '   1 data: FINS[0101][0000]
        ' n data: FINS[0101][0000][XXXXXXXXXXXXXX]
        '   error: FINS[0101][2105]
        '---------------------------------
        'Genere une erreur FINS si ReponseFINS <> 0000
        CheckFINSErr()

        ' The length checks above guarantee at least 8 characters, so characters 4 to 7, the
        ' response code, are always there at this point.
        Dim Res As String = ReponseFINS.Substring(4, 4)
        ' === Interpretation du code erreur ================================================================
        If Res <> "0000" Then
            Dim Msg As String = "[!]: FINS error [" & Res & "] - "
            If FinsErr.Message <> "" Then
                Msg &= FinsErr.Message
            End If
            ' The secondary code is shown only when it adds something: not "0000" and not the same
            ' as the code already printed.
            If FinsErr.Code <> "0000" And FinsErr.Code <> Res Then
                Msg &= "[" & FinsErr.Code & "] - "
            End If
            If FinsErr.StatusMessage <> "" Then
                Msg &= FinsErr.StatusMessage
            End If
            Editeur.AppendText(Msg & vbCrLf)
        End If
    End Sub

    ' ==== Recherche le type de controleur à partir du code ===============================================
    Private Function Model_INB(ByVal Code As String) As String
        ' "0000" gives an empty text, not "Unknow".
        If Code = "0000" Then Return ""
        ' This loop reads indexes 0 to 26, so INB must hold at least 27 entries.
        For i As Integer = 0 To 26
            If Code = INB(i).Code Then
                Model_INB = INB(i).msg
                Exit Function
            End If
        Next
        Return "Unknow"
    End Function

    ' ==== Recherche le message d'erreur à partir du code ================================================
    Private Function FinsErMsg(ByVal Code As String) As String
        ' This loop reads indexes 0 to 84, so ErFins must hold at least 85 entries. A code with no
        ' match gives "Unknown Error".
        For i As Integer = 0 To 84
            If Code = ErFins(i).Code Then
                Return ErFins(i).msg
            End If
        Next
        Return "Unknown Error"
    End Function

End Class
