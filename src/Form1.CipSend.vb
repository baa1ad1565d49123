Imports System.IO
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Text.Encoding
Imports Com_TCP_Client_Serveur.ComTCP
Imports Com_TCP_Client_Serveur.ModbusClient
Imports System.Threading
Imports System.Text.RegularExpressions
Imports System.Net.Sockets

Imports System.Convert
Imports Microsoft.VisualBasic

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Function CheckCipHeader() As Boolean
        ' Reply is hex text, two chars per byte, so byte offset n starts at char 2n. For example,
        ' status at byte 8 is read from char 16.
        Dim command, status As String
        command = Strings.Left(Reply, 4)
        status = Reply.Substring(16, 2)
        ' Only the first status byte is tested; any nonzero value rejects the reply.
        If Val("&h" & status) Then
            Editeur.AppendText("[!]: STATUS reported error: " & GetCIPErrStatus(status) & vbCrLf)
            Return False
        ElseIf command <> "6500" Then
            ' Sender context is bytes 12–19. It is skipped for RegisterSession replies.
            If SwapHexBytes(Reply.Substring(24, 16)) <> EIPSender.Text Then
                Editeur.AppendText("[!]: Sender context different" & vbCrLf)
                Return False
            End If
        End If

        ' Options field is bytes 20–23 and must be zero.
        If Val("&h" & Reply.Substring(40, 8)) Then
            Editeur.AppendText("[!]: OPTION should be 00000000" & vbCrLf)
            Return False
        End If
        Return True
    End Function
    Private Function GetCIPErrStatus(ByVal ercode As String) As String
        Select Case ercode

            Case "01"
                Return ("Connection failure")
            Case "02"
                Return ("Resources unavailable")
            Case "03"
                Return ("Invalid parameter value")
            Case "04"
                Return ("Path segment error")
            Case "05"
                Return ("Path destination unknown")
            Case "06"
                Return ("Partial tranfer")
            Case "07"
                Return ("Connection lost")
            Case "08"
                Return ("Service not supported")
            Case "09"
                Return ("Invalid attribute value")
            Case "0A"
                Return ("Attribute list error")
            Case "0B"
                Return ("Already in request mode/state")
            Case "0C"
                Return ("Object state conflict")
            Case "0D"
                Return ("Object already exist")
            Case "0E"
                Return ("Attribut not settable")
            Case "0F"
                Return ("Privilege violation")
            Case "10"
                Return ("Device state conflict")
            Case "11"
                Return ("Reply data too large")
            Case "12"
                Return ("Fragmentation of a primitive value")
            Case "13"
                Return ("Not enough data")
            Case "14"
                Return ("Attribut not supported")
            Case "15"
                Return ("Too much data")
            Case "16"
                Return ("Object does not exist")
            Case "17"
                Return ("Service fragmentation not in progress")
            Case "18"
                Return ("No stored attribute data")
            Case "19"
                Return ("Store operation failure")
            Case "1A"
                Return ("Routing failure, request packet too large")
            Case "1B"
                Return ("Rrouting failure, response packet too large")
            Case "1C"
                Return ("Missing attribute list entry data")
            Case "1D"
                Return ("Invalid attribute list")
            Case "1E"
                Return ("Embedded service error")
            Case "1F"
                Return ("Vendor specific error")
            Case "20"
                Return ("Invalid parameter")
            Case "21"
                Return ("Write-once value or medium already written")
            Case "22"
                Return ("Invalid reply received")
            Case "23"
                Return ("Buffer overflow")
            Case "24"
                Return ("Message format error")
            Case "25"
                Return ("Key failure in path")
            Case "26"
                Return ("Path size invalid")
            Case "27"
                Return ("Unexpected attribute in list")
            Case "28"
                Return ("Invalid member ID")
            Case "29"
                Return ("Member nt settable")
            Case "2A"
                Return ("Group 2 only server general failure")
            'Reserved for CIP Modbus spec.
            Case "2B"
                Return ("Unknown Modbus error")
            Case "2C"
                Return ("Attribute not gettable")
            Case "2D"
                Return ("Instance Not Deletable")
            Case "2E"
                Return ("Service Not Supported for Specified Path")

            ' Codes not listed, including 00, give an empty text.
            Case Else
                Return ("")
        End Select

    End Function
    Private Sub CloseEipSession()
        If clientTCP.Connected = True Then
            Dim msg As String
            EIPSender.Text = "0000000000000000"
            ' Header-only UnRegisterSession frame: 8 + 8 + 32 hex chars = 24 bytes, with a length
            ' field of 0.
            msg = "66000000" & SwapHexBytes(EIPSession.Text) & "00000000000000000000000000000000"
            If TabC.SelectedTab.Name = "CIP" And OptionAllCIP.Checked = True Then
                Horodate()
                Editeur.AppendText("<-x: " & msg & vbCrLf)
            End If
            clientTCP.SendBin(TxtToarByte(msg))
            clientTCP.SubDeconnexionDuServeur()
        End If
        SessionID = ""
        Vsid = 0
        EIPSession.Text = "00000000"
    End Sub

    Private Sub CloseCIP()
        ' Vsid is nonzero only after a RegisterSession reply has been decoded.
        If Vsid Then
            CloseEipSession()
        End If
        ' CloseEipSession disconnects itself; this covers the path with no session.
        If clientTCP.Connected = True Then
            clientTCP.SubDeconnexionDuServeur()
        End If

    End Sub

    Private Sub Bt_SendCIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_SendCIP.Click
        ' A red ListCIP text stops the send before any connection is opened.
        If ListCIP.ForeColor = Color.Red Then
            Exit Sub
        End If

        Dim i, j As Integer

        Cursor = Cursors.WaitCursor
        probleme = False
        ' Drops the previous reply's bytes so they are not decoded again.
        ReDim Recv(0)
        If clientTCP.Connected = False Then
            ' 44818 is the registered EtherNet/IP TCP port.
            clientTCP.SubconnexionAuServeur(BoxRemoteIP.Text, 44818, 0)
            ' Pumps UI messages so connection events can set Connected or probleme; the loop has
            ' no timeout of its own.
            Do

                Application.DoEvents()
            Loop Until clientTCP.Connected Or probleme
        End If
        If probleme = True Then GoTo sortie

        If GroupCIP_CIA.Visible = True Then
            i = 0
            'Déja dans les last
            Do
                ' History keeps five entries, indices 0–4, so each combo needs at least five
                ' items. Empty text or an entry already present skips the reordering, so no
                ' duplicates are stored.
                If ListCIP.Text = ListCIP.Items(i) Or ListCIP.Text = "" Then ' <- on a trouvé une action déja  dans la liste
                    GoTo skip9
                End If
                i += 1
            Loop Until i > 4
            'Decalage des autres
            j = 4
            ' Shifts from the bottom up so each entry is copied before it is overwritten; the
            ' entry at index 4 is dropped.
            Do
                ListCIP.Items(j) = ListCIP.Items(j - 1)
                j -= 1
            Loop Until j < 1
            ListCIP.Items(0) = ListCIP.Text
        Else
            i = 0
            'Déja dans les last
            Do
                If ListTagName.Text = ListTagName.Items(i) Or ListTagName.Text = "" Then ' <- on a trouvé une action déja  dans laliste
                    GoTo skip9
                End If
                i += 1
            Loop Until i > 4
            'Decalage des autres
            j = 4
            Do
                ListTagName.Items(j) = ListTagName.Items(j - 1)
                j -= 1
            Loop Until j < 1
            ListTagName.Items(0) = ListTagName.Text
        End If
skip9:
        SenderID += 1
        Dim re As String
        Dim cmde As String = EIPCommand.Text

        If cmde <> "0004" And cmde <> "0065" And cmde <> "0066" Then ' le seul cas ou il n'y a pas besoin d'ouvrir de session
            If OpenEipSession(BoxRemoteIP.Text) = False Then
                GoTo sortie
            End If
            ' For example, SenderID 7 gives "0000000000000007"; CheckCipHeader compares the reply
            ' context against this text.
            EIPSender.Text = $"{SenderID:0000000000000000}"
        Else
            EIPSession.Text = "00000000"
        End If

        re = Build_CIP()
        If OptionTimeStamp.Checked = True Then Horodate()
        Editeur.AppendText("<--: " & re & vbCrLf)
        ' Flags are cleared just before sending, so the wait below ends only on this exchange's
        ' reply or on the error flag.
        probleme = False
        ReplyOk = False
        clientTCP.SendBin(TxtToarByte(re))
        TimeOut.Enabled = True
        ' UnRegisterSession gets no reply, so there is nothing to wait for.
        If EIPCommand.Text <> "0066" Then
            Do
                Application.DoEvents()
            Loop Until ReplyOk Or probleme
        End If

sortie:
        ' Every request ends with unregister and disconnect, so each click uses a new TCP
        ' connection and session.
        CloseCIP()
        Cursor = Cursors.Default
        ' The address is saved even when the request failed.
        My.Settings.RemoteIPAddressCIP = BoxRemoteIP.Text

    End Sub



    Private Sub AnalyseCIPrep()
        If CheckCipHeader() = False Then GoTo sortie

        ' Recv(0) is the low byte of the little-endian encapsulation command: 102 = 0x66, 4 =
        ' 0x04, 101 = 0x65, 111 = 0x6F. Only 111 replies reach the full decode below.
        Select Case Recv(0)
            Case 102
                GoTo sortie
            Case 4
                If OptionAllCIP.Checked = True Then
                    If OptionTimeStamp.Checked = True Then Horodate()
                    Editeur.AppendText("-->: " & Reply & vbCrLf)
                    If OptionTimeStamp.Checked = True Then Editeur.AppendText("       ")
                    ' Protocol version sits at byte 30 of the ListServices reply, hex chars 60–63.
                    Editeur.AppendText("[!]: Version " & SwapHexBytes(Reply.Substring(60, 4)) & vbCrLf)
                End If
                GoTo sortie
            Case 101
                ' Session handle is bytes 4–7, hex chars 8–15, kept in wire order. Vsid is only
                ' tested for nonzero, by CloseCIP.
                SessionID = Reply.Substring(8, 8)
                Vsid = Val("&h" & SessionID)
                EIPSession.Text = SwapHexBytes(SessionID)
                If OptionAllCIP.Checked = True Then
                    If OptionTimeStamp.Checked = True Then Horodate()
                    Editeur.AppendText("-->: " & Reply & vbCrLf)
                    If OptionTimeStamp.Checked = True Then Editeur.AppendText("       ")
                    Editeur.AppendText("[!]: Session " & EIPSession.Text & vbCrLf)
                End If
                GoTo sortie
            Case 111 'trame en cours
                GoTo suite
            Case Else
                GoTo sortie

        End Select

suite:
        If OptionTimeStamp.Checked = True Then Horodate()

        Editeur.AppendText("-->: " & Reply & vbCrLf)

        If OptionAscii.Checked = True Then
            If OptionTimeStamp.Checked = True Then Editeur.AppendText("       ")
            Editeur.AppendText("Asc: " & HexToAsc(Reply) & vbCrLf)
        End If
        ' Get_Attribute_Single on Identity class 1, instance 1, as typed in the text boxes.
        If CIPService.Text = "0E" And CIPClass.Text = "01" And CIPInstance.Text = "01" Then
            GetRequestResult(Reply)
        End If
        ' Byte 42 of a SendRRData reply is the CIP general status: 24 header bytes, 16 bytes of
        ' interface handle, timeout and address/data items, then service and reserved at 40–41.
        ' Any nonzero value is looked up as an error text.
        If Recv(42) Then
            Editeur.AppendText("[!]: " & GetCIPErrStatus(Recv(42).ToString("X2")) & vbCrLf)
        End If
sortie:
    End Sub

    Private Sub GetRequestResult(ByVal rep)
        ' Attribute data starts at byte 44, so fewer than 45 bytes means there is no value to
        ' decode.
        If Recv.Count < 45 Then
            Editeur.AppendText("[!]: Error or Command not supported" & vbCrLf)
            Exit Sub
        End If

        If OptionTimeStamp.Checked = True Then Editeur.AppendText("       ")
        Select Case CIPAttribut.Text
            Case "01"
                Dim vendor As Integer
                ' Two-byte value at bytes 44–45, hex chars 88–91, swapped before parsing.
                vendor = Val("&h" & SwapHexBytes(rep.substring(88, 4)))
                Editeur.AppendText("[!]: Vendor ID: " & vendor.ToString & " " & GetVendorCIP(vendor) & vbCrLf)
            Case "02"
                Dim devtype As Integer
                devtype = Val("&h" & SwapHexBytes(rep.substring(88, 4)))
                Editeur.AppendText("[!]: Device Type: " & devtype.ToString & " " & GetDeviceType(devtype) & vbCrLf)
            Case "03"
                Editeur.AppendText("[!]: Product Code: " & Val("&h" & SwapHexBytes(rep.substring(88, 4))).ToString & vbCrLf)
            Case "04"
                Editeur.AppendText("[!]: Revision: " & Val("&h" & SwapHexBytes(rep.substring(88, 4))).ToString & vbCrLf)
            Case "05"
                Editeur.AppendText("[!]: Status: " & Val("&h" & SwapHexBytes(rep.substring(88, 4))).ToString & vbCrLf)
            Case "06"
                Editeur.AppendText("[!]: Serial Number: " & Val("&h" & SwapHexBytes(rep.substring(88, 8))) & vbCrLf)
            Case "08"
                Dim ipaddr As String = SwapHexBytes(rep.substring(88, 8))
                Dim subnet As String = SwapHexBytes(rep.substring(96, 8))
                Dim gateway As String = SwapHexBytes(rep.substring(104, 8))
                Editeur.AppendText("[!]: Ethernet info: IP=" & ipaddr & " mask=" & subnet & " Gateway=" & gateway & vbCrLf)
            Case "09"
                Editeur.AppendText("[!]: PLC Mode: " & Val("&h" & rep.substring(88, 2)) & vbCrLf)
            Case "10"
                Editeur.AppendText("[!]: PLC Model: " & Val("&h" & rep.substring(88, 2)) & vbCrLf)
            Case "07"
                ' Recv(44) is the length byte of the short string; the name follows it.
                Dim EIPname(Recv(44) - 1) As Byte
                Array.Copy(Recv, 45, EIPname, 0, EIPname.Count)
                Editeur.AppendText("[!]: Product Name: " & ASCII.GetString(EIPname) & vbCrLf)
        End Select
    End Sub

End Class
