Imports System.IO
Imports System.Globalization
Imports System.IO.Ports
Imports System.Net.Sockets


Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Redraws whichever table BtFill.Text selects from the Reg and Coil arrays, and is called
    ''' after any change to those arrays, the address window, the display format or the view.
    ''' CoilLastAddress is an exclusive end used by both tables. When OptionModbus is checked it is
    ''' StartAddress + Quantity, so only the polled window is filled. Otherwise it is
    ''' UShort.MaxValue. The loops write 100 rows in every case, so cells past the end are blanked
    ''' rather than rows removed.
    ''' </summary>
    Private Sub RefreshGrid()
        Dim i As Integer, j As Integer
        Dim RegAddress As Long
        Dim CoilAddress As Integer
        Dim CoilSum As Integer
        Dim CoilLastAddress As Integer

        If OptionModbus.Checked = True Then
            CoilLastAddress = CInt(StartAddress.Text) + CInt(Quantity.Text)
        Else
            CoilLastAddress = UShort.MaxValue
        End If


        ' BtFill.Text acts as the view flag: "Fill Registers" means the register grid is current
        ' and "Fill Coils" means the coil grid is. BtModCell_Click switches it.
        Select Case BtFill.Text

            Case "Fill Registers"

                'Remplissage des cellules

                For i = 0 To 99
                    ' Each register row covers 10 addresses. With StartAddress 100, row 3 starts
                    ' at 130 and its header shows 130.
                    RegAddress = CInt(StartAddress.Text) + i * 10
                    DgReg.Rows(i).HeaderCell.Value = CStr(RegAddress)

                    ' Rows wholly past the end are blanked. The inner test blanks the tail of the
                    ' row holding the last address: start 0 with quantity 25 leaves columns 5 to 9
                    ' of row 2 empty.
                    If RegAddress < CoilLastAddress Then
                        For j = 0 To 9
                            If RegAddress + j < CoilLastAddress Then
                                If SelectionHexa.Checked Then
                                    DgReg(j, i).Value = Reg(RegAddress + j).ToString("X4")
                                ElseIf SelectionDec.Checked Then
                                    DgReg(j, i).Value = Reg(RegAddress + j).ToString()
                                ElseIf SelectionReal.Checked Then
                                    ' In Real mode a float takes two registers. The even column
                                    ' shows the value and the odd column is left empty, so only
                                    ' even j does the work and reads the pair together.
                                    If j Mod 2 = 0 Then
                                        ' The two registers are joined as eight hex digits, first
                                        ' register as high word, then parsed as a UInt32 whose
                                        ' bytes are reinterpreted as a Single. Registers 3F80 and
                                        ' 0000 give 3F800000, which is shown as 1.
                                        Dim byt() As Byte = BitConverter.GetBytes(UInt32.Parse(Reg(RegAddress + j).ToString("X4") & Reg(RegAddress + j + 1).ToString("X4"), NumberStyles.AllowHexSpecifier))
                                        DgReg(j, i).Value = BitConverter.ToSingle(byt, 0).ToString
                                        DgReg(j + 1, i).Value = ""
                                    End If
                                End If
                            Else
                                DgReg(j, i).Value = ""
                            End If
                        Next
                    Else
                        For j = 0 To 9
                            DgReg(j, i).Value = ""
                        Next
                    End If
                Next

            Case "Fill Coils"

                ' This is the number of coil rows holding at least one address, rounded up. Start
                ' 0 with quantity 20 gives 20/16 = 1.25, so 2 rows.
                Dim LineQty As Integer = Math.Ceiling((CoilLastAddress - CInt(StartAddress.Text)) / 16)

                'Remplissage des cellules
                For i = 0 To 99
                    CoilAddress = CInt(StartAddress.Text) + i * 16

                    ' The row header lists the highest and then the lowest address, clamped to the
                    ' last valid one. With start 0 and quantity 20, row 1 shows "19 - 16".
                    Dim LastCoil As Long = CoilAddress + 15
                    If LastCoil >= CoilLastAddress Then
                        LastCoil = CoilLastAddress - 1
                    End If

                    If i < LineQty Then
                        DgCoil.Rows(i).HeaderCell.Value = LastCoil & " - " & CoilAddress
                    Else
                        DgCoil.Rows(i).HeaderCell.Value = ""
                    End If


                    CoilSum = 0
                    ' Coil CoilAddress + j goes to column 15 - j, so the lowest address sits at
                    ' the right and the row reads like a binary word, matching the hex value in
                    ' column 16.
                    For j = 0 To 15
                        If CoilAddress + j < CoilLastAddress Then
                            DgCoil(15 - j, i).Value = IIf(Coil(CoilAddress + j) <> False, "1", "0")
                            ' Each set coil adds 2^j, giving the row's 16 bits as one number.
                            ' Coils set at offsets 0 and 2 give 5, shown as 0005.
                            CoilSum += Val(IIf(Coil(CoilAddress + j) <> False, 1, 0)) * 2 ^ j
                        Else
                            DgCoil(15 - j, i).Value = ""
                        End If
                    Next

                    If i < LineQty Then
                        DgCoil(16, i).Value = CoilSum.ToString("X4")
                    Else
                        DgCoil(16, i).Value = ""
                    End If

                Next

        End Select
    End Sub

    Private Sub SelectionFormat_CheckedChanged(sender As Object, e As EventArgs) Handles SelectionDec.CheckedChanged, SelectionHexa.CheckedChanged, SelectionReal.CheckedChanged

        ' In Real mode each float fills an even column and leaves the odd one blank, so odd
        ' columns shrink to 10 pixels and even ones widen to 120. Hex and Dec put one value per
        ' column at 70.
        If SelectionReal.Checked = True Then
            For i = 0 To 9 Step 2
                DgReg.Columns(i).Width = 120
                DgReg.Columns(i + 1).Width = 10
            Next
        ElseIf SelectionHexa.Checked = True Or SelectionDec.Checked = True Then
            For i = 0 To 9
                DgReg.Columns(i).Width = 70
            Next
        End If
        ' The cell text depends on the format, so the grid is rebuilt at once.
        RefreshGrid()
    End Sub

    Private Sub BtModCell_Click(sender As Object, e As EventArgs) Handles BtModCell.Click

        ' Toggles between the register and coil views. The BtFill caption changes together with
        ' the visibility because RefreshGrid and BtFill_Click read that caption to know which
        ' table is current.
        Select Case BtFill.Text

            Case "Fill Registers"

                BtFill.Text = "Fill Coils"
                DgCoil.Visible = True
                DgReg.Visible = False
                ' The Hex, Dec and Real choices apply only to registers, so they are hidden along
                ' with the register grid and PanelCoil is shown instead.
                SelectionHexa.Visible = False
                SelectionDec.Visible = False
                SelectionReal.Visible = False
                PanelCoil.Visible = True

            Case "Fill Coils"

                BtFill.Text = "Fill Registers"
                DgCoil.Visible = False
                DgReg.Visible = True
                SelectionHexa.Visible = True
                SelectionDec.Visible = True
                SelectionReal.Visible = True
                PanelCoil.Visible = False
        End Select
        RefreshGrid()
    End Sub

    Private Sub UnitID_Leave(sender As Object, e As EventArgs) Handles UnitID.Leave

        ' Pads a single hex digit so the Unit ID always gives the two characters spliced into
        ' frames; "5" becomes "05".
        If UnitID.Text.Length = 1 Then UnitID.Text = "0" & UnitID.Text
        ' Val reads the text as hex. Any value outside 1 to 255 is replaced by FF, including text
        ' that is not hex and so reads as 0.
        If Val("&h" & UnitID.Text) < 1 Or Val("&h" & UnitID.Text) > 255 Then UnitID.Text = "FF"
    End Sub

    ''' <summary>
    ''' Normalises the window shared by RefreshGrid and the monitor. StartAddress is kept within 0
    ''' to 65535 and Quantity within 1 to 125. Quantity is then cut so the window ends no later than
    ''' address 65535.
    ''' </summary>
    Private Sub StartAddressQty_Leave(sender As Object, e As EventArgs) Handles StartAddress.Leave, Quantity.Leave

        ' Empty or non-numeric text falls back to a default before the CInt calls, which could not
        ' convert it.
        If StartAddress.Text = "" Then StartAddress.Text = "0"
        If Not IsNumeric(StartAddress.Text) Then StartAddress.Text = "00000"
        If CInt(StartAddress.Text) > UShort.MaxValue Then StartAddress.Text = "65535"

        If Not IsNumeric(Quantity.Text) Then Quantity.Text = "00001"
        If CInt(Quantity.Text) < 1 Then Quantity.Text = "1"
        If CInt(Quantity.Text) > 125 Then Quantity.Text = "125"

        ' Keeps start + quantity within the 65536 addresses. Start 65500 with quantity 100 leaves
        ' a quantity of 36.
        If CInt(StartAddress.Text) + CInt(Quantity.Text) > UShort.MaxValue + 1 Then Quantity.Text = Str(UShort.MaxValue + 1 - CInt(StartAddress.Text))
        RefreshGrid()
    End Sub
    Private Sub StartAddress_KeyPress(sender As Object, e As KeyPressEventArgs) Handles StartAddress.KeyPress
        ' Enter applies the same checks and redraw without leaving the box.
        If e.KeyChar = vbCr Then
            StartAddressQty_Leave(sender, e)
        End If
    End Sub

    Private Sub Quantity_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Quantity.KeyPress
        If e.KeyChar = vbCr Then
            StartAddressQty_Leave(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' TimMonitorMdb reads this code when it builds its polling request: 03 for holding registers,
    ''' 04 for input registers.
    ''' </summary>
    Private Sub Reg_CheckedChanged(sender As Object, e As EventArgs) Handles InputReg.CheckedChanged, HoldingReg.CheckedChanged

        If HoldingReg.Checked = True Then
            RegFunctionCode = "03"
        Else
            RegFunctionCode = "04"
        End If

    End Sub

    ''' <summary>
    ''' Likewise for the coil view: 01 reads coils and 02 reads discrete inputs.
    ''' </summary>
    Private Sub Coil_CheckedChanged(sender As Object, e As EventArgs) Handles DiscreteInput.CheckedChanged, CoilsInput.CheckedChanged

        If CoilsInput.Checked = True Then
            CoilFunctionCode = "01"
        Else
            CoilFunctionCode = "02"
        End If

    End Sub

    Private Sub ListModbus_TextChanged(sender As Object, e As EventArgs) Handles ListModbus.TextChanged
        ' An odd digit count is not a whole number of bytes. The red text makes Bt_SendMbus_Click
        ' refuse to send.
        If ListModbus.Text.Length Mod 2 = 0 Then
            ListModbus.ForeColor = Color.White
            ' The MBAP length counts the bytes after it, the Unit ID plus the PDU, which is half
            ' the digits. "010300010003" gives 6.
            BoxMBAPlength.Text = ToHex(ListModbus.Text.Count / 2, 4)
        Else
            ListModbus.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Shows a picker of sample request frames (Unit ID and PDU, without the MBAP header) in Form2
    ''' at the mouse position. Selection is emptied before the modal dialog, so a non-empty value
    ''' afterwards means a line was picked.
    ''' </summary>
    Private Sub LabFlecheModbus_Click(sender As Object, e As EventArgs) Handles LabFlecheModbus.Click
        Form2.LB.Items.Clear()
        ' The lines are fixed width: the request hex must start at character 38 of every line,
        ' because the pick is cut out at that position.
        Form2.LB.Items.Add("Fn01 01 Read Coil                req: 010100140013               Read coils 20 to 38 (3 bytes)           resp: 010103bybyby")
        Form2.LB.Items.Add("Fn02 02 Read Discret Input       req: 010200C40016               Read input 20 to 38 (3 bytes)           resp: 010203bybyby")
        Form2.LB.Items.Add("Fn03 03 Read Holding Register    req: 010300010003               Read Holding Registers 1-3 (6 bytes)    resp: 010306Reg1Reg2Reg3")
        Form2.LB.Items.Add("Fn04 04 Read Input Register      req: 010403E80003               Read Input Registers 1-3 (6 bytes)      resp: 010406Inp1Inp2Inp3")
        Form2.LB.Items.Add("Fn05 05 Write Single Coil        req: 010500A2FF00               Set Coil 10.02                          resp: 010500A2FF00")
        Form2.LB.Items.Add("Fn05 05 Write Single Coil        req: 010500A20000               Reset Coil 10.02                        resp: 010500A20000")
        Form2.LB.Items.Add("Fn06 06 Write Single Register    req: 010607D0DEAD               Write DEAD to Register 2000             resp: 010607D0DEAD")
        Form2.LB.Items.Add("Fn08 08 Echo Back test           req: 0108ABCDEF                 Send test characters ABCDEF             resp: 0108ABCDEF")
        Form2.LB.Items.Add("Fn15 0F Write Multiple Coils     req: 010F0013000A028401         Write coil 19 to 29 (01 1000 0100)      resp: 010F00130A")
        Form2.LB.Items.Add("Fn16 10 Write Multiple Registers req: 01100005000102CAFE         Write to Reg 5 (2 bytes) CAFE           resp: 011000050001")
        Form2.LB.Items.Add("Fn23 17 Read Write n Registers   req: 0117000200010005000102CAFE Read Reg2 & write CAFE to reg5          resp: 011702Reg2")

        Form2.Top = MousePosition.Y
        Form2.Left = MousePosition.X
        Form2.Width = 1000
        Form2.LB.Width = 960
        Form2.Height = 240
        Form2.LB.Height = 190

        Selection = ""
        Form2.ShowDialog()

        If Selection <> "" Then
            LabModbus.Text = Selection
            ' Skips the fixed-width label columns to reach the request field and keeps it up to
            ' the next space. The Write Single Register sample yields 010607D0DEAD.
            Dim trame As String = Selection.Substring(38)
            ' Setting Text fires ListModbus_TextChanged, which colours the text and updates the
            ' MBAP length box.
            ListModbus.Text = trame.Substring(0, trame.IndexOf(" "))
            ListModbus.SelectionLength = 0
            Selection = ""
        End If
    End Sub

    ''' <summary>
    ''' Shared by ListModbus and ListFINS so that both accept only hex. Lower-case a to f are
    ''' upper-cased, digits, A to F and Backspace pass, and everything else is swallowed. Keys.D0 to
    ''' D9 and Keys.A to F have the same codes as the characters '0' to '9' and 'A' to 'F'.
    ''' </summary>
    Private Sub ListModbus_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ListModbus.KeyPress, ListFINS.KeyPress

        Select Case e.KeyChar
            Case "a"c To "f"c
                e.KeyChar = UCase(e.KeyChar)
            Case ChrW(Keys.D0) To ChrW(Keys.D9)
            Case ChrW(Keys.A) To ChrW(Keys.F)
            ' Enter sends the frame of the box it was typed in. It is marked handled so the box
            ' does not process it further.
            Case ChrW(Keys.Enter)
                If sender Is ListFINS Then Bt_SendFins_Click(sender, e) Else Bt_SendMbus_Click(sender, e)
                e.Handled = True
            Case ChrW(Keys.Back)
            Case Else
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Answers one Modbus TCP request while the program serves through ServeurTCP. The frame is
    ''' turned into hex text, fields are cut out by character position, and the Reg and Coil tables
    ''' are read or written. Every failed check sets ErrMsg and ErrCode and jumps to Fin, which
    ''' replaces Reply with an exception frame. Success falls through to Fin with Reply already
    ''' built.
    ''' </summary>
    Private Sub ModSlave(ByVal Binrequest() As Byte)
        'Note: toutes les variables doivent être exprimées en tableau ASCII pour faciliter les formats dans la trame de réponse

        Dim Fn As String = String.Empty
        Dim ErrMsg As String = String.Empty
        Dim RequestStartAddr As Long
        Dim RequestFrameQty As Integer
        Dim ModbusFrameAddr As Long
        Dim DataCoil As String
        Dim i As Integer
        Dim BitNbr As Integer
        Dim DataByteQty As Integer
        Dim FrameValue As Long
        Dim ErrCode As String = String.Empty
        Dim TransID As String = String.Empty
        Dim UID As String = String.Empty
        Dim long_donnees As Integer
        Dim nbr_donnees As Integer
        Dim j As Integer
        Dim nbr_registre As Integer
        Dim BytePos As Integer
        Dim Temp As String

        Editeur.AppendText("-->: " & arByteToHexSpace(Recv) & vbCrLf)

        Temp = arByteToHex(Binrequest)

        'Récupère le Transaction ID
        TransID = Strings.Left(Temp, 8)

        'Contrôle si la trame de requête est d'une longueur inférieure à 6 octets (12 caractères). Si oui, rejet de la trame
        If Temp.Length < 12 Then
            ErrMsg = "Modbus Request format error"
        Else
            ' This is the big-endian MBAP length field. A mismatch with the bytes received is only
            ' logged, and the request is still processed.
            long_donnees = Binrequest(4) * 256 + Binrequest(5)
            nbr_donnees = Binrequest.Length - 6
            If nbr_donnees <> long_donnees Then
                Editeur.AppendText("[!]: Incorrect number of bytes received (" & nbr_donnees.ToString & ") according to the MBAP Header" & vbCrLf)
            End If

            ' Drops the 6-byte MBAP header, so Temp now starts with the Unit ID: Fn is at
            ' character 3, the address at 5 and the quantity at 9. The trailing & in the Val
            ' strings makes the result a Long, so FFFF reads as 65535 rather than -1.
            Temp = Mid(Temp, 13)

            'Décode le Unit ID dans la trame
            UID = Strings.Left(Temp, 2)
            'Décode le Fn Code dans la trame
            Fn = Mid(Temp, 3, 2)
            'Décode le Start Address dans la trame
            RequestStartAddr = Val("&h" & Mid$(Temp, 5, 4) & "&")
            'Décode le Qty de la trame
            RequestFrameQty = Val("&h" & Mid$(Temp, 9, 4) & "&")

            ' Normal replies start with the request's Unit ID and function code. Each branch then
            ' appends data, or replaces Reply with an echo.
            Reply = Strings.Left(Temp, 2) & Fn


            ' Function codes are compared as two-character hex text, so "0F", "10" and "17" stand
            ' for functions 15, 16 and 23.
            Select Case Fn

                ' Coils and discrete inputs are both served from the one Coil table. The request
                ' must be exactly Unit ID, function, address and quantity, which is 12 characters.
                Case "01", "02"   '01 - Read Coil Status (Read bits - Read Coils) [Return coil status (ON/OFF)], Output only

                    'Contrôle la longueur de la trame. Si elle est de 12 caractères, alors OK. Autrement, elle est rejetée
                    If Len(Temp) <> 12 Then
                        ErrMsg = "Illegal Data Value"
                        ErrCode = "03"
                        GoTo Fin
                    End If

                    ' 2000 coils pack into 250 data bytes, which the one-byte count can hold.
                    If RequestFrameQty > 2000 Then
                        ErrMsg = "Quantity > 7D0"
                        ErrCode = "03"
                        GoTo Fin
                    End If

                    ' The range from start to start + quantity - 1 must stay within the 65536
                    ' addresses. Start FFF0 with quantity 20 gives 65540 and exception 02.
                    If RequestStartAddr + RequestFrameQty > 65536 Then
                        ErrMsg = "Address over (> FFFF)"
                        ErrCode = "02"
                        GoTo Fin
                    End If


                    ' Coils are packed eight per byte with the lowest address in bit 0. FrameValue
                    ' starts at 0 as a fresh local.
                    BitNbr = 0
                    DataCoil = String.Empty
                    DataByteQty = 0

                    'Conversion Binaire en Hex
                    For ModbusFrameAddr = RequestStartAddr To RequestStartAddr + RequestFrameQty - 1
                        If Coil(ModbusFrameAddr) = True Then
                            FrameValue += 2 ^ BitNbr
                        End If

                        BitNbr += 1
                        ' A full byte is appended as two hex digits and the bit counter restarts.
                        ' Quantity 10 with coils start and start + 9 set gives 01 here, then 02
                        ' after the loop.
                        If BitNbr = 8 Then
                            DataCoil &= FrameValue.ToString("X2")
                            BitNbr = 0
                            FrameValue = 0
                            DataByteQty += 1
                        End If
                    Next

                    ' A partial last byte is still sent with its unused high bits at zero, so
                    ' quantity 10 gives a byte count of 02.
                    If BitNbr <> 0 Then
                        DataCoil &= FrameValue.ToString("X2")
                        DataByteQty += 1
                    End If

                    'Construit la trame de réponse
                    Reply = Reply & DataByteQty.ToString("X2") & DataCoil

                ' Input and holding registers are both served from Reg. The byte count is two per
                ' register, so 125 registers give FA.
                Case "03", "04"

                    'Trame de réponse
                    If Temp.Length <> 12 Then
                        ErrMsg = "Illegal Data Value"
                        ErrCode = "03"
                        GoTo Fin
                    End If

                    If RequestFrameQty > 125 Then
                        ErrMsg = "Quantity > 125"
                        ErrCode = "03"
                        GoTo Fin
                    End If

                    If RequestStartAddr + RequestFrameQty > 65536 Then
                        ErrMsg = "Address over (> FFFF)"
                        ErrCode = "02"
                        GoTo Fin
                    End If

                    Reply = Reply & (RequestFrameQty * 2).ToString("X2")
                    For ModbusFrameAddr = RequestStartAddr To RequestStartAddr + RequestFrameQty - 1
                        Reply = Reply & Reg(ModbusFrameAddr).ToString("X4")
                    Next

                ' Write Single Coil: the value field at character 9 must be FF00 to set or 0000 to
                ' reset. Any other value gives exception 03 and leaves the coil unchanged.
                Case "05"

                    If Len(Temp) <> 12 Then
                        ErrMsg = "Illegal Data Value"
                        ErrCode = "03"
                        GoTo Fin
                    End If

                    'FF00 : Coil set
                    '0000 : Coil reset

                    DataCoil = Mid(Temp, 9, 4)

                    If DataCoil = "0000" Then
                        Coil(RequestStartAddr) = False
                    ElseIf DataCoil = "FF00" Then
                        Coil(RequestStartAddr) = True
                    Else
                        ErrMsg = " Illegal Data Value"
                        ErrCode = "03"
                        GoTo Fin
                    End If

                    RefreshGrid()
                    ' A successful reply echoes Unit ID, function, address and value, which is the
                    ' whole 12-character request.
                    Reply = Strings.Left(Temp, 12)

                Case "06" 'Réponse si la requete est de longueur différente de 12 caracteres

                    If Len(Temp) <> 12 Then
                        ErrMsg = "Illegal Data Value"
                        ErrCode = "03"
                        GoTo Fin
                    End If

                    DataCoil = Mid(Temp, 9, 4)
                    ' The value field becomes the register's content: 010607D0DEAD stores DEAD at
                    ' address 2000 (07D0).
                    Reg(RequestStartAddr) = CInt("&h" & DataCoil)
                    RefreshGrid()

                    Reply = Strings.Left(Temp, 12)

                Case "08"   '08 - Loopback Test (Diagnostic), Input/Output

                    ' Echo test: the reply is the request after the MBAP header, unchanged and of
                    ' any length.
                    Reply = Temp              'Sert uniquement de retour (pas de modification)

                ' Write Multiple Registers: quantity 1 to 120, then a byte count at character 13
                ' that must be twice the quantity, then four hex digits per register from
                ' character 15.
                Case "10"

                    If RequestFrameQty > 120 Then
                        ErrMsg = " Quantity > 120 (max allowed)"
                        ErrCode = "03"
                        GoTo Fin

                    ElseIf RequestFrameQty < 1 Then
                        ErrMsg = " Quantity = 0"
                        ErrCode = "03"
                        GoTo Fin

                    ElseIf RequestStartAddr + RequestFrameQty > 65536 Then
                        ErrMsg = " Address over (> FFF)"
                        ErrCode = "02"
                        GoTo Fin

                    End If

                    'Vérif. number of bytes si bon

                    nbr_registre = Val("&h" & Mid(Temp, 13, 2))

                    If RequestFrameQty * 2 <> nbr_registre Then
                        ErrMsg = " Illegal data value:  Register Qty &h" & Mid(Temp, 11, 2) & " <> Bytes Qty &h" & Mid(Temp, 13, 2) & " (should be &h" & ToHex(RequestFrameQty * 2, 2) & ")"
                        ErrCode = "03"
                        GoTo Fin
                    End If

                    'Vérif. len des bytes si correspond au nbr de registre à écrire

                    DataCoil = Mid(Temp, 15, RequestFrameQty * 4)

                    'Control whether the number of registers = number of data received
                    If Len(DataCoil) / 4 <> RequestFrameQty Then
                        ' Mid returns fewer characters when the frame ends early, so a truncated
                        ' frame fails here before any register is written.
                        ErrMsg = " Illegal data value (data nbr <> qty expected)"
                        ErrCode = "03"
                        GoTo Fin
                    End If

                    ' Registers are written in order from the start address. 01100005000102CAFE
                    ' writes CAFE to register 5, and the reply is 011000050001.
                    For j = 1 To Len(DataCoil) Step 4
                        Reg(RequestStartAddr) = CInt("&h" & Mid(DataCoil, j, 4))
                        RequestStartAddr += 1
                    Next

                    RefreshGrid()
                    ' The echoed address is cut from Temp because the loop has advanced
                    ' RequestStartAddr.
                    Reply = Strings.Left(Temp, 12)

                ' Write Multiple Coils: quantity 1 to 1968, byte count at character 13, then
                ' packed bits from character 15 with the lowest address in bit 0 of the first
                ' byte. BitNbr is still 0 here, since only the 01/02 branch changes it.
                Case "0F"

                    If RequestFrameQty > 1968 Then                                  'Etendu de 125 à 1968 pour essai
                        ErrMsg = "Quantity > 7B0"
                        ErrCode = "03"
                        GoTo Fin

                    ElseIf RequestFrameQty < 1 Then
                        ErrMsg = "Quantity = 0"
                        ErrCode = "03"
                        GoTo Fin

                    ElseIf RequestStartAddr + RequestFrameQty > 65536 Then
                        ErrMsg = "Address over (> FFFF)"
                        ErrCode = "02"
                        GoTo Fin

                    End If

                    'Note: Des bytes supplémentaires sont juteés à la fin et ne perturbent aucunement la réception des données

                    DataByteQty = Val("&h" & Mid(Temp, 13, 2))      'Donne le nombre de byte qu'on doit lire
                    ' The byte count is not compared with the quantity. If the frame holds fewer
                    ' data bytes than the coils need, Mid gives an empty field that Val reads as
                    ' 0, so those coils are reset.
                    DataCoil = Mid(Temp, 15, DataByteQty * 2)

                    BytePos = 1
                    For ModbusFrameAddr = RequestStartAddr To RequestStartAddr + RequestFrameQty - 1

                        ' Bit BitNbr of the current byte decides the coil, and after eight coils
                        ' the read moves on by two characters. For 010F0013000A028401, byte 84
                        ' sets coils 21 and 26, byte 01 sets coil 27, and the rest of coils 19 to
                        ' 28 are reset.
                        Coil(ModbusFrameAddr) = IIf(Val("&h" & Mid(DataCoil, BytePos, 2)) And 2 ^ BitNbr, True, False)
                        BitNbr += 1

                        If BitNbr = 8 Then
                            BitNbr = 0
                            BytePos += 2
                        End If

                    Next

                    RefreshGrid()
                    Reply = Strings.Left(Temp, 12)


                ' Read/Write Multiple Registers: the first address and quantity (characters 5 and
                ' 9) are the read range, checked to 1 to 125. The write address, write quantity
                ' and byte count follow at characters 13, 17 and 21, with data from 23.
                Case "17"

                    '23 (&H17) Read/Write Multiple registers

                    If RequestFrameQty > 125 Then
                        ErrMsg = "Quantity > 7D"
                        ErrCode = "03"
                        GoTo Fin

                    ElseIf RequestFrameQty < 1 Then
                        ErrMsg = "Quantity = 0"
                        ErrCode = "03"
                        GoTo Fin

                    ElseIf RequestStartAddr + RequestFrameQty > 65536 Then
                        ErrMsg = "Address over (> FFFF)"
                        ErrCode = "02"
                        GoTo Fin
                    End If

                    'Reply: 17 02 0 FE Read 1 data
                    Dim ReadStartAddr As Long = RequestStartAddr, ReadFrameQty As Integer = RequestFrameQty

                    'Output registers
                    RequestStartAddr = Val("&h" & Mid(Temp, 13, 4) & "&")
                    ' The write quantity may be at most 121. Zero is not rejected; it then needs a
                    ' byte count of 00 and writes nothing.
                    RequestFrameQty = Val("&h" & Mid(Temp, 17, 4) & "&")

                    If RequestFrameQty > 121 Then
                        ErrMsg = "Quantity > 79"
                        ErrCode = "03"
                        GoTo Fin
                    End If

                    If RequestStartAddr + RequestFrameQty > 65536 Then
                        ErrMsg = "Address over (> FFFF)"
                        ErrCode = "02"
                        GoTo Fin
                    End If

                    'Note: Des bytes supplémentaires sont juteés à la fin et ne perturbent aucunement la réception des données

                    DataByteQty = Val("&h" & Mid(Temp, 21, 2))     'Donne le nombre de byte qu'on doit lire
                    If RequestFrameQty * 2 <> DataByteQty Then
                        ErrMsg = " Illegal data value (register nbr * 2 <> bytes nbr)"
                        ErrCode = "03"
                        GoTo Fin
                    End If

                    DataCoil = Mid(Temp, 23, RequestFrameQty * 4)

                    'Control whether the number of registers = number of data received
                    If Len(DataCoil) / 4 <> RequestFrameQty Then
                        ErrMsg = " Illegal data value (data nbr <> qty expected)"
                        ErrCode = "03"
                        GoTo Fin
                    End If

                    For j = 1 To Len(DataCoil) Step 4
                        Reg(RequestStartAddr) = CInt("&h" & Mid(DataCoil, j, 4))
                        RequestStartAddr += 1
                    Next

                    'The write is performed before the read
                    Reply = Reply & (ReadFrameQty * 2).ToString("X2")

                    ' 0117000200010005000102CAFE stores CAFE in register 5, then answers 011702
                    ' followed by the four digits of register 2.
                    For ModbusFrameAddr = ReadStartAddr To ReadStartAddr + ReadFrameQty - 1
                        Reply = Reply & Reg(ModbusFrameAddr).ToString("X4")
                    Next

                    RefreshGrid()

                ' Any other function code gets exception 01.
                Case Else

                    ErrMsg = "Illegal Function"
                    ErrCode = "01"
                    GoTo Fin

            End Select

            ' Clears the shared Recv buffer only when a function was handled without error. The
            ' short-frame and exception paths jump past this line.
            ReDim Recv(0)
        End If
Fin:
        'S'il y a une erreur, construit l'erreur puis envoyer la trame

        If ErrMsg <> "" Then
            Editeur.AppendText("[!]: " & ErrMsg & vbCrLf)
            ' An exception reply is Unit ID, function code with bit 7 set, and the error code:
            ' Unit ID 01, function 03 with quantity 200 gives 018303. For a frame under 6 bytes,
            ' UID, Fn and ErrCode are still empty, so the body is just 80.
            Reply = UID & (CInt(Val("&h" & Fn)) Or &H80).ToString("X2") & ErrCode
        End If

        ' The header reuses the request's transaction and protocol IDs, which TransID holds as
        ' eight characters, followed by the byte length of Reply. A 3-byte Reply such as 018303
        ' gives a length of 0003.
        Dim reponse_finale As String = TransID & ToHex(Reply.Length / 2, 4) & Reply

        ServeurTCP.SendBin(TxtToarByte(reponse_finale))

        Horodate()
        Dim TextSplit As String = String.Empty
        Editeur.AppendText("<--: ")
        ' Logs the frame just sent with a space after every byte.
        For i = 1 To reponse_finale.Length Step 2
            TextSplit = TextSplit & Mid(reponse_finale, i, 2) & " "
        Next
        Editeur.AppendText(TextSplit & vbCrLf)

    End Sub

    ''' <summary>
    ''' Handles a reply received as client. Frames with transaction ID F00D come from the silent
    ''' polls of TimMonitorMdb and are copied into Reg or Coil at the rows the grid shows. Any other
    ''' ID is a reply to Bt_SendMbus_Click; it is logged and checked against the MBAP length, the ID
    ''' left in BoxTransID, and the exception bit.
    ''' </summary>
    Private Sub ModMaster(ByVal Binrep() As Byte)

        Dim Buf As String
        Dim TransID As String
        Dim long_donnees As Integer

        Buf = arByteToHex(Binrep)
        TransID = Strings.Left(Buf, 4)
        ' The MBAP length field is read only when the header bytes are present; shorter frames
        ' keep 0.
        If Binrep.Length > 5 Then long_donnees = Binrep(4) * 255 + Binrep(5)

        If TransID = "F00D" Then

            ' A monitor reply needs at least the header, Unit ID, function and byte count (9
            ' bytes), a matching length field, and no register-read exception (83 or 84).
            ' Otherwise the label shows Error and keeps the Gold set by the poll.
            If Binrep.Length < 9 OrElse (((Binrep.Length - 6) <> long_donnees) Or Binrep(7) = &H83 Or Binrep(7) = &H84) Then
                LabMonitor.Text = "Error"
                Exit Sub
            End If

            LabMonitor.ForeColor = Color.White

            Dim i As Integer = 0
            Dim RegAdd As Integer

            If DgReg.Visible = True And (Binrep(7) = &H3 Or Binrep(7) = &H4) Then

                ' Register data begins after 9 bytes, which is hex character 18.
                Dim FinBuf As String = Buf.Substring(18)
                ' The start address is worked out again from the current scroll position, as
                ' TimMonitorMdb did for the poll. Values therefore land on the polled rows only if
                ' the grid has not scrolled in between.
                RegAdd = (DgReg.FirstDisplayedScrollingRowIndex * 10) + CInt(StartAddress.Text)

                ' The number of registers stored is the smaller of the byte count and the data
                ' bytes actually received, halved. A count of 20 with only 15 data bytes stores 7
                ' registers.
                For i = 0 To (Math.Min(Binrep(8), Binrep.Length - 9) \ 2) * 4 - 1 Step 4
                    Reg(RegAdd) = CInt("&h" & FinBuf.Substring(i, 4))
                    RegAdd += 1
                Next

            ElseIf Binrep(7) = &H1 Or Binrep(7) = &H2 Then

                ' Coil rows cover 16 addresses, so the start is found the same way with 16 in
                ' place of 10.
                RegAdd = (DgCoil.FirstDisplayedScrollingRowIndex * 16) + CInt(StartAddress.Text)

                ' Each data byte is unpacked lowest bit first into eight consecutive coils. All
                ' eight bits of the last byte are stored, including any padding beyond the
                ' requested quantity.
                For j As Integer = 1 To Math.Min(Binrep(8), Binrep.Length - 9)
                    For i = 0 To 7
                        Coil(RegAdd) = IIf(Binrep(8 + j) And 2 ^ i, True, False)
                        RegAdd += 1
                    Next
                Next
            End If

            RefreshGrid()

        Else
            Horodate()

            Editeur.AppendText("-->: " & arByteToHexSpace(Recv) & vbCrLf)

            ' After logging, an interactive reply is rejected if its length disagrees with the
            ' header or its transaction ID is not the one Bt_SendMbus_Click left in BoxTransID.
            If (Binrep.Length - 6) <> long_donnees Then
                Editeur.AppendText("[!]: Incorrect number of bytes received according to the MBAP Header" & vbCrLf)
                Exit Sub
            End If

            If TransID <> BoxTransID.Text Then
                Editeur.AppendText("[!]: Transaction ID error: " & TransID & vbCrLf)
                Exit Sub
            End If

            ' Bit 7 of the function code marks an exception, and the next byte holds the exception
            ' code; 83 02 logs Illegal Data address.
            If Binrep(7) And 128 Then
                Editeur.AppendText("[!]: Exception Error: " & ErreurModbus(Binrep(8)) & vbCrLf)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps a Modbus exception code to its name. Codes not listed, such as 7, give the unknown-code
    ''' text.
    ''' </summary>
    Private Function ErreurModbus(ByVal ErreurCode As Byte) As String
        Select Case ErreurCode
            Case 1
                ErreurModbus = "Illegal Function"
            Case 2
                ErreurModbus = "Illegal Data address"
            Case 3
                ErreurModbus = "Illegal Data Value"
            Case 4
                ErreurModbus = "Slave Device Failure"
            Case 5
                ErreurModbus = "Acknowledge"
            Case 6
                ErreurModbus = "Slave Device Busy"
            Case 8
                ErreurModbus = "Memory Parity Error"
            Case &HA
                ErreurModbus = "Gateway Path Unavailable"
            Case &HB
                ErreurModbus = "Gateway Target Device Failed to Respond"
            Case Else
                ErreurModbus = "Unkown Error Code"
        End Select
    End Function

    ''' <summary>
    ''' When checked, RefreshGrid limits the table to the StartAddress/Quantity window, the monitor
    ''' controls appear and the fill button is disabled. When unchecked, the fill button is enabled
    ''' and the limit is the whole range. The register grid and its format choices are shown in both
    ''' cases.
    ''' </summary>
    Private Sub OptionModbus_CheckedChanged(sender As Object, e As EventArgs) Handles OptionModbus.CheckedChanged
        GroupMdbSlave.Visible = OptionModbus.Checked
        DgReg.Visible = True
        DgCoil.Visible = False
        CheckBoxMonitor.Visible = OptionModbus.Checked
        PanelCheckMonitor.Visible = OptionModbus.Checked
        BtFill.Enabled = Not OptionModbus.Checked
        SelectionHexa.Visible = True
        SelectionDec.Visible = True
        SelectionReal.Visible = True
        Form1_ResizeEnd(sender, e)
        RefreshGrid()
    End Sub


    ''' <summary>
    ''' This only arms TimCycleMdb; its ticks send only when connected as client on the Modbus tab.
    ''' The red panel flags a missing connection at once.
    ''' </summary>
    Private Sub OptionMdbSendCycle_CheckedChanged(sender As Object, e As EventArgs) Handles OptionMdbSendCycle.CheckedChanged
        TimCycleMdb.Enabled = OptionMdbSendCycle.Checked
        If Connected = False Then PanelStart.BackColor = System.Drawing.Color.Red
    End Sub


End Class
