' Sends EtherNet/IP explicit requests to controllers and decodes the replies into the tree view,
' the Editeur text box and device records. SendEIP is the common path. It connects when needed,
' opens a session, wraps the hex request with its length and a sender value, sends it, and pumps
' window messages until ReplyOk or probleme is set. Callers then read fixed byte offsets in Recv
' and, at two characters per byte, in Reply. Every exchange overwrites these shared fields, so
' each reply must be parsed before the next send. Requests chained on one session pass KeepSession
' True and the last one passes False; Explore_Tags, Read_Tag, Get_AttributAll and
' Get_NJNX_UnitVersion also end with CloseCIP.
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' Lists a controller's tag names in two request/reply rounds: a byte from the first reply is
    ''' written into the second request, and the second reply holds the tag records. The branch is
    ''' chosen from the first two characters of DevName, so DevName needs at least two characters;
    ''' any other prefix sends nothing and leaves probleme as it was. Each name becomes a child of
    ''' the Ipaddr &gt; EIP &gt; TagNameServer tree node, with its ID in Tag.
    ''' </summary>
    Private Sub Explore_Tags(Ipaddr As String, DevName As String, IpDevName As String)
        Dim trame As String
        Dim TempType As Object
        Dim ReadTagReply() As Byte
        Dim nbOctetTagValue As Integer
        Dim nbTags, dataLen As Integer
        Dim i As Integer
        Dim tagNames As String
        Dim k As Integer

        Cursor = Cursors.WaitCursor

        Select Case DevName.Substring(0, 2)
            Case "NJ", "NX" 'NJ, NX
                trame = "0E03206A24003068"
                ' KeepSession True leaves the session open for the second request. Byte 44 is read
                ' next, so at least 48 bytes are needed. SendEIP cuts Recv to one element before
                ' sending, so a failed exchange also fails this length test.
                If SendEIP(Ipaddr, trame, True) = False Or (Recv.Count < 48) Then
                    probleme = True
                    Exit Select
                End If
                ' Byte 44 is formatted as eight hex digits and passed through SwapHexBytes before
                ' being spliced into the second request; for example, 5 becomes "00000005" before
                ' the swap.
                TempType = SwapHexBytes(Recv(44).ToString("X8"))
                ' A zero in byte 44 counts as a failure, and the second request is not sent.
                If Recv(44) = 0 Then
                    probleme = True
                    Exit Select
                End If

                trame = "5F02206A240001000000" & TempType & "0200"
                ' KeepSession False closes the session once the reply arrives; a failed send
                ' leaves probleme as SendEIP set it.
                If SendEIP(Ipaddr, trame, False) = False Then Exit Select

                ' Not binds more loosely than =, so this fails when byte 40 is not &HDF or when
                ' byte 42 equals 8, and also on a reply shorter than 48 bytes.
                If Recv.Length < 48 OrElse (Not Recv(40) = &HDF Or (Recv(42) = 8)) Then
                    probleme = True
                    Exit Select
                End If

                ' Byte 44 is the record count and byte 46 only enlarges the arrays. Records start
                ' at byte 48 and fill the arrays from index 1, so index 0 is unused. Here a zero
                ' count ends quietly, without marking a failure.
                nbTags = Recv(44)
                If nbTags = 0 Then Exit Select
                dataLen = Recv(46)
                ReDim TagListID(nbTags + dataLen)
                ReDim TagListName(nbTags + dataLen)
                k = 48
                tagNames = String.Empty
                For i = 1 To nbTags
                    ' Each record has 13 bytes before its name. Reply is read at twice the byte
                    ' offset, so its 8 characters there cover the 4 bytes at k.
                    If k + 13 > Recv.Length OrElse Reply.Length < k * 2 + 8 Then
                        probleme = True
                        Exit For
                    End If
                    TagListID(i) = Reply.Substring(k * 2, 8)

                    ' Byte k+12 is the name length; the check below keeps the whole name inside
                    ' Recv before it is copied.
                    nbOctetTagValue = Recv(k + 12)
                    If k + 13 + nbOctetTagValue > Recv.Length Then
                        probleme = True
                        Exit For
                    End If
                    ReadTagReply = New Byte(nbOctetTagValue - 1) {}
                    Array.Copy(Recv, k + 13, ReadTagReply, 0, nbOctetTagValue)
                    TagListName(i) = ASCIIEncoding.ASCII.GetString(ReadTagReply)

                    ' Skips the 13-byte head and the name, plus one pad byte when 13 + length is
                    ' odd, so k stays even. A 4-byte name moves k by 13+4+1 = 18, and a 5-byte
                    ' name by 13+5+0 = 18.
                    k += 13 + nbOctetTagValue + ((nbOctetTagValue + 1) Mod 2)
                    tagNames += TagListName(i) + vbCrLf
                    Me.NodeTree.Nodes(Ipaddr).Nodes("EIP").Nodes("TagNameServer").Nodes.Add(TagListName(i))
                    ' Nodes(i - 1) addresses the child just added only while TagNameServer had no
                    ' children before this loop.
                    Me.NodeTree.Nodes(Ipaddr).Nodes("EIP").Nodes("TagNameServer").Nodes(i - 1).Tag = TagListID(i)
                Next
                ' After a complete loop i is nbTags + 1, and Str adds a leading space, so 3 tags
                ' store " 4". After Exit For, i holds the index of the record that failed.
                Me.NodeTree.Nodes(Ipaddr).Nodes("EIP").Nodes("TagNameServer").Tag = Str(i)
            Case "CJ"
                trame = "520220062401069C06000102206A240001000100"
                ' The CJ branch uses a different fixed frame and reads byte 48 of its reply, so at
                ' least 49 bytes are required.
                If SendEIP(Ipaddr, trame, True) = False Or (Recv.Count < 49) Then
                    probleme = True
                    Exit Select
                End If
                ' Formatted as four hex digits rather than eight, so the value spliced into the CJ
                ' request is two bytes wide.
                TempType = SwapHexBytes(Recv(48).ToString("X4"))
                trame = "520220062401069C0A005E02206A24000100" & TempType & "01000100"
                If SendEIP(Ipaddr, trame, False) = False Then Exit Select

                ' Same test as in the NJ/NX branch, but byte 40 must be &HDE.
                If Recv.Length < 48 OrElse (Not Recv(40) = &HDE Or (Recv(42) = 8)) Then
                    probleme = True
                    Exit Select
                End If

                nbTags = Recv(44)
                ' Unlike the NJ/NX branch, a zero count is reported as a failure here.
                If nbTags = 0 Then
                    probleme = True
                    Exit Select
                End If
                dataLen = Recv(46)
                ReDim TagListID(nbTags + dataLen)
                ReDim TagListName(nbTags + dataLen)
                k = 48
                tagNames = String.Empty
                For i = 1 To nbTags
                    ' CJ records have a 9-byte head with a 1-byte ID, read as two characters of
                    ' Reply, and the name length at k+8.
                    If k + 9 > Recv.Length OrElse Reply.Length < k * 2 + 2 Then
                        probleme = True
                        Exit For
                    End If
                    TagListID(i) = Reply.Substring(k * 2, 2)

                    nbOctetTagValue = Recv(k + 8)
                    If k + 9 + nbOctetTagValue > Recv.Length Then
                        probleme = True
                        Exit For
                    End If
                    ReadTagReply = New Byte(nbOctetTagValue - 1) {}
                    Array.Copy(Recv, k + 9, ReadTagReply, 0, nbOctetTagValue)
                    TagListName(i) = ASCIIEncoding.ASCII.GetString(ReadTagReply)

                    ' Same even alignment with a 9-byte head: a 3-byte name moves k by 9+3+0 = 12,
                    ' and a 4-byte name by 9+4+1 = 14.
                    k += 9 + nbOctetTagValue + ((nbOctetTagValue + 1) Mod 2)
                    tagNames += TagListName(i) + vbCrLf
                    Me.NodeTree.Nodes(Ipaddr).Nodes("EIP").Nodes("TagNameServer").Nodes.Add(TagListName(i))
                    Me.NodeTree.Nodes(Ipaddr).Nodes("EIP").Nodes("TagNameServer").Nodes(i - 1).Tag = TagListID(i)
                Next
                Me.NodeTree.Nodes(Ipaddr).Nodes("EIP").Nodes("TagNameServer").Tag = Str(i)
        End Select


        ' One entry under IpDevName covers every failing step; it does not say which step failed.
        If probleme = True Then
            AddTreeEntry(IpDevName, "Read tags", "Fail or not existing")
        End If
        ' Runs on every path, including after a second SendEIP that has already called CloseCIP.
        CloseCIP()


    End Sub

    ''' <summary>
    ''' Reads one tag by name and prints either its decoded value, through GetTagValue, or a named
    ''' status error into Editeur. The name is padded to an even length and the path size is counted
    ''' in 16-bit words. For a 5-character name, addByte is "00" and pathSegLen = Ceiling(2.5) + 1 =
    ''' 4 words: the 91 byte, the length byte, 5 characters and 1 pad byte make 8 bytes.
    ''' </summary>
    Private Sub Read_Tag(Ipaddr As String, TagName As String)
        Dim len As Integer
        len = TagName.Length

        Dim addByte As String
        Dim addByteLen As Integer
        If len Mod 2 = 1 Then 'impaire
            addByte = "00"
            addByteLen = 1
        Else 'Paire
            addByte = ""
            addByteLen = 0
        End If

        Dim pathSegLen As Integer
        Dim CIP_len As Integer
        pathSegLen = Math.Ceiling(len / 2) + 1
        ' Covers the embedded request up to and including the first "0100" after the name: 1
        ' service byte, 1 size byte, the padded path and 2 bytes. For 5 characters that is 1+1+8+2
        ' = 12 = 5+6+1; the trailing "01000100" lies outside it.
        CIP_len = len + 6 + addByteLen

        Dim trame As String
        trame = "520220062401069C" + SwapHexBytes(CIP_len.ToString("X4")) + "4C" + pathSegLen.ToString("X2") + "91" + len.ToString("X2") + TxtToHex(TagName) + addByte + "010001000100"

        ' Byte 42 is read below, so at least 43 bytes are needed. On failure the session is closed
        ' and nothing is printed.
        If SendEIP(Ipaddr, trame, True) = False OrElse Recv.Length < 43 Then
            CloseCIP()
            Exit Sub
        End If

        Dim ErrMsg As String
        ErrMsg = String.Empty

        ' A 0 in byte 42 means data follows, and GetTagValue decodes it from the same Recv. A
        ' nonzero code that is not listed leaves ErrMsg empty, so nothing is printed for it.
        Select Case Recv(42)
            Case 0
                'Reply Contained Data (Tag,Type,Value)
                GetTagValue(TagName)
            Case 2
                ErrMsg = "RESOURCE_UNAVAILABLE"
            Case 4
                ErrMsg = "PATH_SEGMENT_ERROR"
            Case 5
                ErrMsg = "PATH_DESTINATION_UNKNOWN"
            Case 12
                ErrMsg = "OBJECT_STATE_CONFLICT"
            Case 17
                ErrMsg = "REPLY_DATA_TOO_LARGE"
            Case 19
                ErrMsg = "NOT_ENOUGH_DATA"
            Case 21
                ErrMsg = "TOO_MUCH_DATA"
            Case 31
                ErrMsg = "VENDOR_SPECIFIC_ERROR"
            Case 32
                ErrMsg = "INVALID_PARAMETER"
        End Select

        If Not ErrMsg = "" Then
            ' Prints 60 blank columns, then the tag name left-aligned in 22, "Error" in 10, then
            ' the message.
            Editeur.AppendText(String.Format("{0,60}{1,-22}{2,-10}{3,-10}", "", TagName, "Error", ErrMsg + vbCrLf))
        End If

        ' Needed because SendEIP was asked to keep the session open.
        CloseCIP()
    End Sub
    ''' <summary>
    ''' Builds one line of status text for a controller. For NJ or NX models it reads five status
    ''' tags over one session. Each read runs only if the previous send succeeded, and only the last
    ''' read closes the session. A fault in the first read adds "Controller " plus its text, while
    ''' later ones only append an area label. For CJ models one fixed request is sent and the
    ''' FinsErr text is reported. "Ok" is set only when the final step completes with nothing to
    ''' report.
    ''' </summary>
    Private Function Read_EIPstatus(ipaddr As String, model As String) As String
        NoError = True
        Dim trame As String
        Dim ErrMsg As String = String.Empty
        Dim CIPerr As String = String.Empty
        Dim Err As String

        ' InStr returns a position, or 0 when absent; Or combines the two integers bitwise, and
        ' any nonzero result counts as True.
        If InStr(model, "NJ") Or InStr(model, "NX") Then
            ' The size byte counts 16-bit words of the padded path. _ErrSta has 7 characters, so
            ' 91 + 07 + 7 characters + 00 pad = 10 bytes = 05 words. The 10-character names use 06
            ' with no pad, and the 11-character names use 07 with a pad.
            trame = "4C059107" + TxtToHex("_ErrSta") + "000100"
            If SendEIP(ipaddr, trame, True) Then
                ErrMsg = extract_TagStatus()
                If Not ErrMsg = "" Then CIPerr = CIPerr + "Controller " + ErrMsg

                trame = "4C06910A" + TxtToHex("_EC_ErrSta") + "0100"
                If SendEIP(ipaddr, trame, True) Then
                    ErrMsg = extract_TagStatus()
                    If Not ErrMsg = "" Then CIPerr += " (EtherCAT)"

                    trame = "4C07910B" + TxtToHex("_EIP_ErrSta") + "000100"
                    If SendEIP(ipaddr, trame, True) Then
                        ErrMsg = extract_TagStatus()
                        If Not ErrMsg = "" Then CIPerr += " (Ethernet/IP)"

                        trame = "4C06910A" + TxtToHex("_MC_ErrSta") + "0100"
                        If SendEIP(ipaddr, trame, True) Then
                            ErrMsg = extract_TagStatus()
                            If Not ErrMsg = "" Then CIPerr += " (Motion)"

                            trame = "4C07910B" + TxtToHex("_PLC_ErrSta") + "000100"
                            ' False closes the session after this last read.
                            If SendEIP(ipaddr, trame, False) Then
                                ErrMsg = extract_TagStatus()
                                If Not ErrMsg = "" Then CIPerr += " (PLC)"

                                If CIPerr = "" Then CIPerr = "Ok"
                            End If
                        End If
                    End If
                End If
            End If
        ElseIf InStr(model, "CJ") Then
            trame = "4D0321000504240100000000008000000100800007000000000000FF0601"

            'FINS header : ICF|RSV|GCT|DNA|DA1|DA2|SNA|SA1|SA2|SID(byte)|MRC|SRC
            If SendEIP(ipaddr, trame, False) Then
                ' At two characters per byte, skipping 128 characters drops the first 64 bytes.
                ' The rest is stored in ReponseFINS, then CheckFINSErr runs and FinsErr is read.
                ReponseFINS = Reply.Substring(128)

                CheckFINSErr()
                ' The message and code come first, followed by " - ", then the status text;
                ' Message "X" with Code "01" and no status gives "X[01] - ".
                If Not FinsErr.Message = "" Then CIPerr = FinsErr.Message + "[" + FinsErr.Code + "] - "
                If Not FinsErr.StatusMessage = "" Then CIPerr += FinsErr.StatusMessage

                'req controller = 06 01
                'MRC SRC Status SubSys Program Error Major Ctrller Model
                '06  01  00     08     00      00    00    08      CJ2M-CPU35      20000000

                If CIPerr = "" Then CIPerr = "Ok"
            End If
        End If

        ' probleme reflects the last SendEIP; when it is set, the collected text is replaced by a
        ' generic failure. For a model matching neither family nothing is sent, and the result
        ' depends on the earlier value of probleme.
        If probleme = True Then Err = "Command failed or not supported" Else Err = CIPerr
        Return Err
    End Function
    ''' <summary>
    ''' Reads byte 46 of the last reply as fault flags and needs at least 47 bytes, returning an
    ''' empty string otherwise. The checks go from the lowest flag to the highest and each
    ''' overwrites the last, so the most serious set flag wins. &amp;HA0 gives "Major fault " and
    ''' &amp;H60 gives "Partial fault ". A byte with none of &amp;H20, &amp;H40 or &amp;H80 gives an
    ''' empty string. The trailing space is kept.
    ''' </summary>
    Private Function extract_TagStatus() As String
        Dim status As String

        If Recv.Count - 1 < 46 Then
            Return ""
        Else
            status = String.Empty
            If (Recv(46) And &H20) Then status = "Minor fault "
            If (Recv(46) And &H40) Then status = "Partial fault "
            If (Recv(46) And &H80) Then status = "Major fault "
            Return status
        End If
    End Function
    ''' <summary>
    ''' Decodes the tag value held in the current Recv and appends the tag name, type name and
    ''' values to Editeur. Byte 44 is the type code, byte 38 minus 6 gives the data length, and the
    ''' data starts at byte 46. The first Select only names the type, leaving it blank for codes it
    ''' does not list or lists without a name. The second Select fills readTagValue from index 1.
    ''' Single-message and unknown types keep the initial two-element array and nbTagValue = 1.
    ''' </summary>
    Private Sub GetTagValue(TagName As String)
        Dim typeAttribut As String
        Dim readTagValue(1) As String
        Dim valLength As Integer
        Dim nbTagValue As Integer
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim cc As Integer
        Dim temp() As Byte
        Dim toConvBuff() As Byte
        Dim toConvBuffAttrib() As Byte
        Dim TempValTag As String

        typeAttribut = String.Empty
        If Recv.Length < 46 Then Return
        ' Clamped between 0 and the bytes present after offset 46. Recv(38) = 10 with a 60-byte
        ' Recv gives Min(4, 14) = 4, and Recv(38) = 4 gives 0.
        valLength = Math.Max(0, Math.Min(Recv(38) - 6, Recv.Length - 46))
        nbTagValue = 1

        Select Case Recv(44)
            Case &HC1
                typeAttribut = "Boolean"
            Case &HC2
                typeAttribut = "SINT"
            Case &HC3
                typeAttribut = "INT"
            Case &HC4
                typeAttribut = "DINT"
            Case &HC5
                typeAttribut = "LINT"
            Case &HC6
                typeAttribut = "USINT"
            Case &HC7
                typeAttribut = "UINT"
            Case &HC8
                typeAttribut = "UDINT"
            Case &HC9
                typeAttribut = "ULINT"
            Case &HCA
                typeAttribut = "REAL"
            Case &HCB
                typeAttribut = "LREAL"

            Case &HD0
                typeAttribut = "STRING"
            Case &HD1
                typeAttribut = "BYTE"
            Case &HD2
                typeAttribut = "WORD"
            Case &HD3
                typeAttribut = "DWORD"
            Case &HDB
                typeAttribut = "TIME"
            Case &HD4
                typeAttribut = "LWORD"

            Case &HA0
                typeAttribut = "AbrSTRUCT"
            Case &HA2
                typeAttribut = "STRUCT"
            Case &HA3
                typeAttribut = "ARRAY"
            Case &H3 ''CJ2H
                typeAttribut = "Input Tag"
            Case &H4 ''UINT BCD
                typeAttribut = "UINT BCD"
            Case &H5 ''udint BCD
                typeAttribut = "UDINT BCD"
            Case &H6
                typeAttribut = "ULINT BCD"
            Case &H7 ''enum
                typeAttribut = "ENUM"
            Case &H8 ''EV : 08000021  ''NSECS, NJ Power on Time
                typeAttribut = "DATE_NSEC"
            Case &H9 ''EV : 09000020
                typeAttribut = "TIME_NSEC"
            Case &HA ''EV : 0A000018
                typeAttribut = "DATE_AND_TIME_NSEC"
            Case &HB ''EV : 0B000018
                typeAttribut = "TIME_OF_DAY_NSEC"
            Case &HC ''no value
                typeAttribut = "UNION"
            Case &HA1
            Case &HCC 'STIME
            Case &HCD 'DATE
            Case &HCE 'TIME_OF_DAY
            Case &HCF 'DATE_AND_TIME
            Case &HD5
            Case &HD6
            Case &HD7
            Case &HD8
            Case &HD9
            Case &HDA
        End Select

        Select Case Recv(44)
            Case &HC1 'BOOL
                ' Each pair of bytes yields 16 bits, so valLength 4 gives 32 values; an odd last
                ' byte is dropped.
                nbTagValue = (valLength \ 2) * 16
                readTagValue = New String(nbTagValue) {}
                cc = 1
                ' Within each pair the second byte is printed before the first, highest bit first.
                ' Bytes &H01 and &H80 at offsets 46 and 47 print as 1, then fourteen 0s, then 1.
                For i = 1 To valLength - 1 Step 2
                    For j = 7 To 0 Step -1
                        If Recv(46 + i) And (2 ^ j) Then
                            readTagValue(cc) = "1"
                        Else
                            readTagValue(cc) = "0"
                        End If
                        cc += 1
                    Next
                    For j = 7 To 0 Step -1
                        If Recv(45 + i) And (2 ^ j) Then
                            readTagValue(cc) = "1"
                        Else
                            readTagValue(cc) = "0"
                        End If
                        cc += 1
                    Next

                Next
            Case &HC2, &HC6, &HD1 'SINT,USINT,BYTE 
                nbTagValue = valLength
                readTagValue = New String(nbTagValue) {}
                ' One two-digit hex value per byte, starting at offset 46.
                For i = 1 To valLength
                    readTagValue(i) = Recv(45 + i).ToString("X2")
                Next
            Case &H3, &H4, &HC3, &HC7, &HD2 'UINT,WORD,INT
                nbTagValue = valLength \ 2
                readTagValue = New String(nbTagValue) {}
                temp = New Byte(2 - 1) {}
                For i = 1 To nbTagValue
                    ' Each pair is reversed: for i = 1, byte 47 goes first and byte 46 second, so
                    ' bytes &H34, &H12 give temp = {&H12, &H34}.
                    temp(0) = Recv(45 + i * 2)
                    temp(1) = Recv(44 + i * 2)
                    readTagValue(i) = arByteToHex(temp)
                Next
            Case &H5, &HC4, &HC8, &HD3 'UDINT,DINT,DWORD
                nbTagValue = valLength \ 4
                readTagValue = New String(nbTagValue) {}
                temp = New Byte(4 - 1) {}
                For i = 0 To nbTagValue - 1
                    ' The four bytes at 46 + 4i go into temp in reverse, so offsets 3, 2, 1, 0
                    ' land in temp(0) to temp(3).
                    temp(2) = Recv(46 + i * 4 + 1)
                    temp(3) = Recv(46 + i * 4 + 0)
                    temp(0) = Recv(46 + i * 4 + 3)
                    temp(1) = Recv(46 + i * 4 + 2)
                    readTagValue(i + 1) = arByteToHex(temp)
                Next
            Case &H6, &HC5, &HC9, &HD4 '(ULINT,LINT,LWORD)
                nbTagValue = valLength \ 8
                readTagValue = New String(nbTagValue) {}
                temp = New Byte(7) {}
                For i = 0 To nbTagValue - 1
                    ' The same full reversal over eight bytes; temp(0) takes offset 7 of each
                    ' value, since 53 = 46 + 7.
                    temp(0) = Recv(53 + i * 8)
                    temp(1) = Recv(52 + i * 8)
                    temp(2) = Recv(51 + i * 8)
                    temp(3) = Recv(50 + i * 8)
                    temp(4) = Recv(49 + i * 8)
                    temp(5) = Recv(48 + i * 8)
                    temp(6) = Recv(47 + i * 8)
                    temp(7) = Recv(46 + i * 8)
                    readTagValue(i + 1) = arByteToHex(temp)
                Next
            Case &HCA 'REAL
                nbTagValue = 1
                ' Only this message prints, because nbTagValue is 1.
                readTagValue(1) = "REAL Type Not supported"
            Case &HCB 'LREAL
                nbTagValue = 1
                readTagValue(1) = "LREAL Type Not supported"

            Case &HD0 'STRING
                nbTagValue = 1
                ' Byte 46 is the string length and the characters start at 48, capped by what Recv
                ' holds. An empty or missing string prints "NULL".
                valLength = If(Recv.Length > 47, Math.Min(Recv(46), Recv.Length - 48), 0)
                If valLength > 0 Then
                    toConvBuff = New Byte(0 To valLength - 1) {}
                    System.Array.Copy(Recv, 48, toConvBuff, 0, valLength)
                    readTagValue(1) = System.Text.Encoding.ASCII.GetString(toConvBuff)
                Else
                    readTagValue(1) = "NULL"
                End If
            Case &HA0, &HA2 'STRUCT
                nbTagValue = 1
                readTagValue(1) = "Structure Type Not supported"
            Case &HA3 'ARRAY
                nbTagValue = 1
                readTagValue(1) = "Array Type Not supported"
            Case &H7 'enum
                nbTagValue = 1
                readTagValue(1) = "Enum Type Not supported"
            Case &HC 'union
                nbTagValue = 1
                readTagValue(1) = "Union Type Not supported"

            Case &H8, &H9, &HA, &HB, &HDB ''nsecs NJ Power ON time
                toConvBuffAttrib = New Byte(7) {}
                ' Copies at most 8 bytes from offset 46; with a short reply the rest of the buffer
                ' stays zero before arByteToNsec converts it.
                System.Array.Copy(Recv, 46, toConvBuffAttrib, 0, Math.Min(8, Recv.Length - 46))
                readTagValue(1) = arByteToNsec(toConvBuffAttrib)
            Case Else
                ' The unknown type code is printed in decimal.
                readTagValue(1) = Recv(44).ToString + ":  Variable type unknown"
        End Select

        Editeur.AppendText("Tag  : " + TagName + vbCrLf + "Type : " + typeAttribut + vbCrLf + "value: ")
        ' Values are joined with spaces and wrapped after every 16. The seven-space indent lines
        ' them up under "value: ", so 32 BOOL values take two lines.
        k = 0
        TempValTag = String.Empty
        For i = 1 To nbTagValue
            TempValTag += readTagValue(i) + " "
            k += 1
            If k = 16 Then
                TempValTag += vbCrLf + "       "
                k = 0
            End If
        Next
        Editeur.AppendText(TempValTag + vbCrLf)


    End Sub

    ''' <summary>
    ''' Reads the identity attributes of the device at Ipaddr and fills an EipDevice from fixed
    ''' reply offsets. It repeats the connect, session and wait steps of SendEIP inline, with the
    ''' same frame layout. Its length field 0016 is 22 bytes: the 16-byte item wrapper plus the
    ''' 6-byte request. The session is closed on every path.
    ''' </summary>
    Private Function Get_AttributAll(Ipaddr As String) As EipDevice
        Dim EipAttribut As EipDevice
        Dim DevDescLen As Integer
        Dim Path As String
        Dim toConvBuffVendor() As Byte

        probleme = False

        ReDim Recv(0) 'Erase dynamique array
        '1. Register the target
        If clientTCP.Connected = False Then
            ' Waits until the connection is up or probleme is set; Application.DoEvents keeps the
            ' form processing messages meanwhile.
            clientTCP.SubconnexionAuServeur(Ipaddr, 44818, 0)
            Do
                Application.DoEvents()
            Loop Until clientTCP.Connected = True Or probleme = True
        End If

        If probleme = False Then
            If OpenEipSession(Ipaddr) Then
                '4. Read The attributes of the CIP Identity Object
                ReDim Recv(0)
                SenderID += 1
                ' The decimal digits of SenderID, zero-padded to 16, are then treated as hex
                ' digits; SenderID 12 becomes "0000000000000012" before SwapHexBytes.
                EIPSender.Text = String.Format("{0:0000000000000000}", SenderID)
                Path = "6F001600" + SessionID + "00000000" + SwapHexBytes(EIPSender.Text) + "00000000000000000000020000000000B2000600010220012401"
                ' TimeOut is started and both flags are cleared before sending, so the loop below
                ' ends on the first of ReplyOk or probleme becoming True.
                TimeOut.Enabled = True
                probleme = False
                ReplyOk = False
                clientTCP.SendBin(TxtToarByte(Path))
                Do
                    Application.DoEvents()
                Loop Until ReplyOk = True Or probleme = True
                If probleme = False Then
                    Try
                        ' Byte 38 minus 20 sizes the product name. ReDim makes one more element
                        ' than its argument, so Recv(38) = 30 copies 11 bytes from offset 59.
                        DevDescLen = Recv(38) - 20

                        ' Two-byte numbers are little-endian: bytes &H01 and &H01 at 44 and 45
                        ' give 1 + 256 = 257.
                        EipAttribut.VendorID = Recv(44) + Recv(45) * 256
                        ' Only byte 46 is used for the device type; byte 47 is not read.
                        EipAttribut.DeviceType = Recv(46)
                        EipAttribut.ProductCode = Recv(48) + Recv(49) * 256
                        ' Str puts a space before non-negative numbers, so bytes 2 and 1 give " 2.
                        ' 1".
                        EipAttribut.Revision = Str(Recv(50)) + "." + Str(Recv(51))
                        ' Four hex digits: byte 52 = &H30 and byte 53 = &H01 give "0130".
                        EipAttribut.Status = Recv(53).ToString("X2") + Recv(52).ToString("X2")
                        ' Bytes 57 down to 54, each as two hex digits, so the highest byte follows
                        ' the leading space.
                        EipAttribut.SerialNumber = " " + ToHex(Recv(57), 2) + ToHex(Recv(56), 2) + ToHex(Recv(55), 2) + ToHex(Recv(54), 2)

                        ReDim toConvBuffVendor(DevDescLen)
                        ' Byte 58 is skipped; the name is taken from offset 59 for the length
                        ' computed above.
                        System.Array.Copy(Recv, 59, toConvBuffVendor, 0, toConvBuffVendor.Count)
                        EipAttribut.ProductName = System.Text.Encoding.ASCII.GetString(toConvBuffVendor)

                    Catch ex As Exception
                        ' Any exception while parsing, such as an offset beyond Recv, is shown in
                        ' a message box, and EipAttribut is still returned in whatever state it
                        ' reached.
                        MsgBox(ex.ToString)
                    End Try
                End If
            End If
        End If
        CloseCIP()

        Return EipAttribut

    End Function

    ''' <summary>
    ''' Returns an empty string for any code not listed; &amp;H0 and &amp;H2B both give "Generic
    ''' Device".
    ''' </summary>
    Private Function GetDeviceType(DevType As Integer) As String
        Select Case (DevType)
            Case &H0 : Return "Generic Device"
            Case &H2 : Return "AC Drive Device"
            Case &H3 : Return "Motor Overload"
            Case &H4 : Return "Limit Switch"
            Case &H5 : Return "Inductive Proximity Switch"
            Case &H6 : Return "Photoelectric Sensor"
            Case &H7 : Return "General Purpose Discrete I/O"
            Case &H9 : Return "Resolver"
            Case &HC : Return "Communications Adapter"
            Case &HE : Return "Programmable Logic Controller"
            Case &H10 : Return "Position Controller"
            Case &H13 : Return "DC Drive"
            Case &H15 : Return "Contactor"
            Case &H16 : Return "Motor Starter"
            Case &H17 : Return "Softstart Starter"
            Case &H18 : Return "Human-Machine Interface"
            Case &H1A : Return "Mass Flow Controller"
            Case &H1B : Return "Pneumatic Valve(s)"
            Case &H1C : Return "Vacuum Pressure Gauge"
            Case &H1D : Return "Process Control Valve"
            Case &H1E : Return "Residual Gas Analyzer"
            Case &H1F : Return "DC Power Generator"
            Case &H20 : Return "RF Power Generator"
            Case &H21 : Return "Turbomolecular Vacuum Pump"
            Case &H22 : Return "Encoder"
            Case &H23 : Return "Safety Discrete I/O Device"
            Case &H24 : Return "Fluid Flow Controller"
            Case &H25 : Return "CIP Motion Drive"
            Case &H26 : Return "CompoNet Repeater"
            Case &H27 : Return "Mass Flow Controller, Enhanced"
            Case &H28 : Return "CIP Modbus Device"
            Case &H29 : Return "CIP Modbus Translator"
            Case &H2B : Return "Generic Device"
            Case &H32 : Return "ControlNet Physical Layer Component"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Returns "Unknown" for any ID not listed. Several names appear under more than one ID, so a
    ''' name does not identify a single ID.
    ''' </summary>
    Private Function GetVendorCIP(VendorID As Integer) As String
        Select Case (VendorID)
            Case &H1 : Return "Rockwell Automation"
            Case &H3 : Return "Honeywell"
            Case &H4 : Return "Parker"
            Case &H5 : Return "Rockwell Automation/Reliance Electric"
            Case &H7 : Return "SMC"
            Case &H8 : Return "Molex"
            Case &HB : Return "Asco Pneumatic Control"
            Case &HC : Return "Banner Engineering Corporation"
            Case &HD : Return "Belden Wire & cable"
            Case &H15 : Return "Lumberg"
            Case &H1A : Return "Festo"
            Case &H22 : Return "Hohner"
            Case &H25 : Return "Yaskawa Elec America"
            Case &H28 : Return "Wago"
            Case &H2A : Return "Norgren"
            Case &H2B : Return "Balluff"
            Case &H2C : Return "Yaskawa Elec America"
            Case &H2D : Return "Eurotherm"
            Case &H2E : Return "ABB"
            Case &H2F : Return "Omron"
            Case &H30 : Return "Turck"
            Case &H32 : Return "RTA"
            Case &H34 : Return "Numatics"
            Case &H39 : Return "Pepperl+Fluchs"
            Case &H44 : Return "Eaton"
            Case &H4A : Return "Hitachi"
            Case &H4B : Return "ABB Robotics"
            Case &H4D : Return "Rockwell Software"
            Case &H52 : Return "Mitsubishi"
            Case &H56 : Return "Horner"
            Case &H57 : Return "Burkert Werke"
            Case &H5A : Return "HMS"
            Case &H5E : Return "Advantech"
            Case &H5F : Return "Square D"
            Case &H60 : Return "Proface"
            Case &H61 : Return "Danfoss"
            Case &H64 : Return "Bosch Rexroth"
            Case &H6C : Return "Beckhoff"
            Case &H6D : Return "Nationnal Instruments"
            Case &H74 : Return "MTS"
            Case &H79 : Return "Kuka"
            Case &H7F : Return "ABB"
            Case &H85 : Return "Balogh"
            Case &H86 : Return "TR Electronic"
            Case &H87 : Return "Unipulse"
            Case &H8D : Return "Kuramo Elec"
            Case &HA1 : Return "Mitsubishi Elec"
            Case &HA3 : Return "EDS"
            Case &HAB : Return "Denso"
            Case &HB0 : Return "RedLion"
            Case &HB2 : Return "Toyo Denki"
            Case &HB5 : Return "Pilz"
            Case &HF3 : Return "Schneider Electric"
            Case &HF8 : Return "Moeller"
            Case &HFA : Return "Yokogawa"
            Case &HFC : Return "Omron Software"
            Case &HFF : Return "Bosch Rexroth"
            Case &H109 : Return "baldor"
            Case &H117 : Return "Adept"
            Case &H11B : Return "Hilscher"
            Case &H11F : Return "Bosch Rexroth"
            Case &H13B : Return "SEW"
            Case &H142 : Return "IFM"
            Case &H146 : Return "GE Fanuc"
            Case &H147 : Return "Matsushita Elec"
            Case &H15C : Return "Schneider Elec Motion"
            Case &H15F : Return "Kawasaki Robotics"
            Case &H164 : Return "Fanuc Robotics America"
            Case &H16F : Return "Keyence"
            Case &H169 : Return "Wonderware"
            Case &H173 : Return "Omron ASO"
            Case &H179 : Return "Toshiba Schneider Inverter"
            Case &H17D : Return "Hitachi Eng"
            Case &H18E : Return "Selectron"
            Case &H198 : Return "ABB welding system"
            Case &H1A6 : Return "Honda"
            Case &H1BD : Return "Lenze"
            Case &H1D4 : Return "Baumer"
            Case &H1FF : Return "Sick"
            Case &H20C : Return "Leuze Elec"
            Case &H20F : Return "Pfeiffer Vacuum"
            Case &H232 : Return "Phoenix Contact"
            Case &H233 : Return "Yokogawa"
            Case &H243 : Return "Woodhead software"
            Case &H24F : Return "Fanuc"
            Case &H251 : Return "ABB Automation"
            Case &H26C : Return "Parker"
            Case &H271 : Return "Rockwell Automation/Sprecher+Schuh"
            Case &H272 : Return "Panasonic Corp/Motor"
            Case &H27A : Return "Hirschmann"
            Case &H27C : Return "Yamaha"
            Case &H280 : Return "MURR"
            Case &H29C : Return "Rockwell Automation"
            Case &H2A6 : Return "Cognex"
            Case &H2A8 : Return "Weidmuller"
            Case &H2BA : Return "Matsushita"
            Case &H2CF : Return "Yokogawa"
            Case &H2E8 : Return "KEB"
            Case &H2F2 : Return "Pro-face European Tech"
            Case &H2F5 : Return "Hitachi via mechanics"
            Case &H2F8 : Return "ABB Stotz Kontakt"
            Case &H2FB : Return "Baumer Ident"
            Case &H303 : Return "Sick Stegmann"
            Case &H30A : Return "Harting"
            Case &H30B : Return "Kuebler"
            Case &H31F : Return "Delta"
            Case &H326 : Return "Texas Instruments"
            Case &H328 : Return "Sick AG"
            Case &H33D : Return "Rockwell Aut. Korea"
            Case &H34E : Return "Honda Elec"
            Case &H352 : Return "DataLogic"
            Case &H35E : Return "Siemens AG"
            Case &H377 : Return "B&R"
            Case &H3AC : Return "GridConnect"
            Case &H3B3 : Return "Belden"
            Case &H3B9 : Return "Beck"
            Case &H408 : Return "General Electric"
            Case &H447 : Return "Microscan"
            Case &H4E2 : Return "Altronic"
            Case &H49E : Return "Hendress+Hauser"
            Case &H503 : Return "Emerson"
            Case Else : Return "Unknown"
        End Select
    End Function

    ''' <summary>
    ''' Reads a fixed tag and adds bytes 46 and 47 as two decimal numbers joined by a dot, so 1 and
    ''' 10 give "1.10". The length byte 0C (12) matches the 24 hex characters that follow. 12 is
    ''' even, so 91 + 0C + 12 bytes = 14 bytes = 07 words, with no pad.
    ''' </summary>
    Private Sub Get_NJNX_UnitVersion(IpAddr As String, NoeudTRV As String)
        Dim trame As String
        trame = "4C07910C5F556E697456657273696F6E0100"
        If SendEIP(IpAddr, trame, True) AndAlso Recv.Length > 47 Then
            AddTreeEntry(NoeudTRV, "Unit Version:", Recv(46).ToString + "." + Recv(47).ToString)
        End If
        ' If the read succeeds but the reply has 47 bytes or fewer, nothing is added; the session
        ' is closed either way.
        If probleme = True Then
            AddTreeEntry(NoeudTRV, "Read Unit version", "Command failed or not supported")
        End If
        CloseCIP()
    End Sub

    ''' <summary>
    ''' Send an explicit message through EIP to the device
    ''' </summary>
    ''' <param name="Ipaddr">IP address of the device</param>
    ''' <param name="trame">CIP Object Format</param>
    ''' <param name="KeepSession">Boolean</param>
    ''' <returns>Boolean</returns>
    Private Function SendEIP(Ipaddr As String, trame As String, KeepSession As Boolean) As Boolean
        ' Clearing probleme on entry makes it reflect only this exchange, which callers check
        ' together with Recv after the call.
        probleme = False

        ' Cutting Recv to one element means a failed exchange cannot leave an earlier reply to
        ' pass the callers' length checks.
        ReDim Recv(0) 'Erase dynamique array
        If clientTCP.Connected = False Then
            ' 44818 is the EtherNet/IP TCP port.
            clientTCP.SubconnexionAuServeur(Ipaddr, 44818, 0)
            Do
                Application.DoEvents()
            Loop Until clientTCP.Connected = True Or probleme = True
        End If
        If probleme = False Then

            ' If the session cannot be opened, the function returns False without sending
            ' anything.
            If OpenEipSession(Ipaddr) = False Then Return False

            ReDim Recv(0)

            Dim len, lenTrame As String
            ' The request length is half the length of the hex string. An 18-character trame is 9
            ' bytes, formatted as 0009 before SwapHexBytes.
            len = SwapHexBytes(ToHex(trame.Length / 2, 4))
            trame = "000000000000020000000000B200" + len + trame
            ' The 14-byte wrapper and the 2-byte length come before the request, so lenTrame is
            ' the request size plus 16; for a 9-byte request that is 25.
            lenTrame = SwapHexBytes(ToHex(trame.Length / 2, 4))

            SenderID += 1
            ' The same decimal-digits-as-hex sender value as in Get_AttributAll, shown in
            ' EIPSender and advanced once per request.
            EIPSender.Text = String.Format("{0:0000000000000000}", SenderID)
            Dim bufferCIPObjectTrame = "6F00" + lenTrame + SessionID + "00000000" + SwapHexBytes(EIPSender.Text) + "00000000" + trame

            ' TimeOut is started and both flags are cleared just before sending. The wait then
            ' ends on the first of ReplyOk or probleme becoming True.
            TimeOut.Enabled = True
            probleme = False
            ReplyOk = False

            clientTCP.SendBin(TxtToarByte(bufferCIPObjectTrame))
            Do
                Application.DoEvents()
            Loop Until ReplyOk = True Or probleme = True
            ' With KeepSession True the caller must call CloseCIP itself, as Read_Tag and
            ' Explore_Tags do.
            If KeepSession Then
                Return Not probleme
            Else
                CloseCIP()
                Return Not probleme
            End If
        End If

        ' Reached only when the connection wait ended with probleme set.
        Return False
    End Function

End Class
