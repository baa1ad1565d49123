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

End Class
