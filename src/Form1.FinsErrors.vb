' Decodes two kinds of PLC error information into readable English text. CheckFINSErr reads the
' 16-bit end code held in characters 4 to 7 of the shared ReponseFINS string and writes its
' results into the shared FinsErr record, which callers read afterwards. ReponseFINS must
' therefore already hold the latest response when CheckFINSErr runs. Check0601Error is given the
' text of two error words from a CPU status reply and writes one line per recognised bit into the
' Editeur text box. It does not touch FinsErr.
Imports System.Net.Sockets
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.Runtime.CompilerServices
Imports System.Text.RegularExpressions
Imports System.Security.Permissions
Imports System.Configuration

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Splits the end code into three parts: the flag bits 15, 7 and 6, the main code in bits 14–8
    ''' and the sub code in bits 5–0. It then looks the two codes up to build FinsErr.Message.
    ''' ReponseFINS must have at least 8 characters or Substring throws. Every FinsErr field is
    ''' rewritten on each call, so earlier results never carry over.
    ''' </summary>
    Private Sub CheckFINSErr()
        Dim CodeErr, Errclassif, Errdecrypt As String
        Dim ErrFinsVal As Integer

        ' Four hex characters such as "1103" become &H1103. Without a type suffix, Val can return
        ' a word with bit 15 set as a negative value. The masks below still test correctly,
        ' because the low 16 bits are unchanged.
        ErrFinsVal = Val("&h" + ReponseFINS.Substring(4, 4))
        ' All outputs are cleared first, so a success response leaves FinsErr.Exist False and both
        ' message strings empty.
        FinsErr.Exist = False
        FinsErr.Message = ""
        FinsErr.StatusMessage = ""
        FinsErr.NonFatal = False
        FinsErr.Fatal = False
        FinsErr.Network = False

        ' Bit 15 is tested first and uses plain assignment, so the later flag texts are appended
        ' after it in the order network, fatal, non-fatal.
        If ((ErrFinsVal And &H8000) <> 0) Then
            FinsErr.Network = True
            FinsErr.StatusMessage = "Network Relay Error "
        End If
        ' The CPU flag bits 7 and 6 only set the booleans and StatusMessage. They never set
        ' FinsErr.Exist on their own.
        If ((ErrFinsVal And &H80) <> 0) Then
            FinsErr.Fatal = True
            FinsErr.StatusMessage += "Fatal CPU Unit Error "
        End If
        If ((ErrFinsVal And &H40) <> 0) Then
            FinsErr.NonFatal = True
            FinsErr.StatusMessage += "Non Fatal CPU Unit Error "
        End If

        ' The mask keeps bits 14–8 and drops the network flag, and the first two hex digits give
        ' the main code. Example: &H9103 → &H1100 → "1100" → "11".
        CodeErr = (ErrFinsVal And &H7F00).ToString("X4").Substring(0, 2)
        Errdecrypt = String.Empty
        ' The mask &H3F drops the two CPU flag bits before the last two hex digits are taken.
        ' Example: &H2142 → &H02 → "0002" → "02", while bit 6 has already marked NonFatal.
        Errclassif = (ErrFinsVal And &H3F).ToString("X4").Substring(2, 2)
        ' The four-character code joins the main and sub codes without the flag bits. So &H9103
        ' and &H1103 both give "1103".
        FinsErr.Code = (CodeErr & Errclassif)

        ' A response with only flag bits set, such as &H0040, gives code "0000". It leaves Message
        ' empty and Exist False, even though NonFatal and StatusMessage are set.
        If FinsErr.Code <> "0000" Then
            ' A main code not listed here leaves Errdecrypt empty, so Message becomes "" and Exist
            ' stays False even though Code is non-zero.
            Select Case CodeErr
                Case "01"
                    Errdecrypt = "Local Node error "
                    ' A sub code not listed under a matched main code keeps just the main text,
                    ' for example "Local Node error " for "0107". Exist is still set.
                    Select Case Errclassif
                        Case "01"
                            Errdecrypt = Errdecrypt & "(local node not in network)"
                        Case "02"
                            Errdecrypt = Errdecrypt & "(Token timeout)"
                        Case "03"
                            Errdecrypt = Errdecrypt & "(Retries failed)"
                        Case "04"
                            Errdecrypt = Errdecrypt & "(Too many send frames)"
                        Case "05"
                            Errdecrypt = Errdecrypt & "(Node address range over)"
                        Case "06"
                            Errdecrypt = Errdecrypt & "(Node address duplication)"
                    End Select
                Case "02"
                    Errdecrypt = "Destination Node error "
                    Select Case Errclassif
                        Case "01"
                            Errdecrypt = Errdecrypt & "(Destination node not in network)"
                        Case "02"
                            Errdecrypt = Errdecrypt & "(Unit missing)"
                        Case "03"
                            Errdecrypt = Errdecrypt & "(Third node missing)"
                        Case "04"
                            Errdecrypt = Errdecrypt & "(Destination node busy)"
                        Case "05"
                            Errdecrypt = Errdecrypt & "(Response timeout)"
                    End Select
                Case "03"
                    ' Errdecrypt is always empty on entry to the Select. Appending to it and
                    ' assigning to it therefore give the same text in every branch.
                    Errdecrypt = Errdecrypt & "Controller error "
                    Select Case Errclassif
                        Case "01"
                            Errdecrypt = Errdecrypt & "(Communication controller error)"
                        Case "02"
                            Errdecrypt = Errdecrypt & "(CPU unit error)"
                        Case "03"
                            Errdecrypt = Errdecrypt & "(Controller error)"
                        Case "04"
                            Errdecrypt = Errdecrypt & "(Unit number error)"
                    End Select
                Case "04"
                    Errdecrypt = Errdecrypt & "Service unsupported "
                    Select Case Errclassif
                        Case "01"
                            Errdecrypt = Errdecrypt & "(Undefined command)"
                        Case "02"
                            Errdecrypt = Errdecrypt & "(Not supported by model/version)"
                    End Select
                Case "05"
                    Errdecrypt = Errdecrypt & "Routing table error "
                    Select Case Errclassif
                        Case "01"
                            Errdecrypt = Errdecrypt & "(Destination address setting error)"
                        Case "02"
                            Errdecrypt = Errdecrypt & "(No routing table)"
                    End Select
                Case "10"
                    Errdecrypt = Errdecrypt & "Command format error "
                    Select Case Errclassif
                        Case "01"
                            Errdecrypt = Errdecrypt & "(Command too long)"
                        Case "02"
                            Errdecrypt = Errdecrypt & "(Command too short)"
                        Case "03"
                            Errdecrypt = Errdecrypt & "(Elements datat don't match)"
                        Case "04"
                            Errdecrypt = Errdecrypt & "(Command format error)"
                        Case "05"
                            Errdecrypt = Errdecrypt & "(Header error)"
                    End Select
                ' Example: end code "1103" arrives here and produces "Parameter error (Address
                ' range over)".
                Case "11"
                    Errdecrypt = Errdecrypt & "Parameter error "
                    Select Case Errclassif
                        Case "01"
                            Errdecrypt = Errdecrypt & "(Area classification missing)"
                        Case "02"
                            Errdecrypt = Errdecrypt & "(Access size error)"
                        Case "03"
                            Errdecrypt = Errdecrypt & "(Address range over)"
                        Case "04"
                            Errdecrypt = Errdecrypt & "(Address range exceeded)"
                        Case "06"
                            Errdecrypt = Errdecrypt & "(Program missing)"
                        Case "09"
                            Errdecrypt = Errdecrypt & "(Relational error)"
                        Case "0A"
                            Errdecrypt = Errdecrypt & "(Duplicate data access)"
                        Case "0B"
                            Errdecrypt = Errdecrypt & "(Response too long)"
                        Case "0C"
                            Errdecrypt = Errdecrypt & "(Parameter error)"
                    End Select
                Case "20"
                    Errdecrypt = Errdecrypt & "Read Not possible "
                    Select Case Errclassif
                        Case "02"
                            Errdecrypt = Errdecrypt & "(Protected)"
                        Case "03"
                            Errdecrypt = Errdecrypt & "(Table missing)"
                        Case "04"
                            Errdecrypt = Errdecrypt & "(Data missing)"
                        Case "05"
                            Errdecrypt = Errdecrypt & "(Program missing)"
                        Case "06"
                            Errdecrypt = Errdecrypt & "(File missing)"
                        Case "07"
                            Errdecrypt = Errdecrypt & "(Data mismatch)"
                    End Select
                Case "21"
                    Errdecrypt = Errdecrypt & "Write not possible "
                    Select Case Errclassif
                        Case "01"
                            Errdecrypt = Errdecrypt & "(Read only)"
                        Case "02"
                            Errdecrypt = Errdecrypt & "(Protected)"
                        Case "03"
                            Errdecrypt = Errdecrypt & "(Cannot register)"
                        Case "05"
                            Errdecrypt = Errdecrypt & "(Program missing)"
                        Case "06"
                            Errdecrypt = Errdecrypt & "(File missing)"
                        Case "07"
                            Errdecrypt = Errdecrypt & "(File name already exist)"
                        Case "08"
                            Errdecrypt = Errdecrypt & "(Cannot change)"
                    End Select
                Case "22"
                    Errdecrypt = Errdecrypt & "Not executable in current mode "
                    Select Case Errclassif
                        Case "01"
                            Errdecrypt = Errdecrypt & "(Not possible during execution)"
                        Case "02"
                            Errdecrypt = Errdecrypt & "(Not possible while running)"
                        Case "03"
                            ' Sub codes 03 to 06 all map to the same text, so the message alone
                            ' cannot tell them apart; FinsErr.Code still can.
                            Errdecrypt = Errdecrypt & "(Wrong PLC mode)"
                        Case "04"
                            Errdecrypt = Errdecrypt & "(Wrong PLC mode)"
                        Case "05"
                            Errdecrypt = Errdecrypt & "(Wrong PLC mode)"
                        Case "06"
                            Errdecrypt = Errdecrypt & "(Wrong PLC mode)"
                        Case "07"
                            Errdecrypt = Errdecrypt & "(Specified node not polling node)"
                        Case "08"
                            Errdecrypt = Errdecrypt & "(Step cannot be executed)"
                    End Select
                Case "23"
                    Errdecrypt = Errdecrypt & "No such device "
                    Select Case Errclassif
                        Case "01"
                            Errdecrypt = Errdecrypt & "(File device missing)"
                        Case "02"
                            Errdecrypt = Errdecrypt & "(Memory missing)"
                        Case "03"
                            Errdecrypt = Errdecrypt & "(Clock missing)"
                    End Select
                Case "24"
                    Errdecrypt = Errdecrypt & "Cannot start/stop "
                    Select Case Errclassif
                        Case "01"
                            Errdecrypt = Errdecrypt & "(Table missing)"
                    End Select
                Case "25"
                    Errdecrypt = Errdecrypt & "Unit error "
                    Select Case Errclassif
                        Case "01"
                            Errdecrypt = Errdecrypt & "(Memory error)"
                        Case "03"
                            Errdecrypt = Errdecrypt & "(I/O setting error)"
                        Case "04"
                            Errdecrypt = Errdecrypt & "(Too many I/O points)"
                        Case "05"
                            Errdecrypt = Errdecrypt & "(CPU bus error)"
                        Case "06"
                            Errdecrypt = Errdecrypt & "(I/O duplication)"
                        Case "07"
                            Errdecrypt = Errdecrypt & "(I/O bus error)"
                        Case "09"
                            Errdecrypt = Errdecrypt & "(SysmacBUS/2 error)"
                        Case "0A"
                            Errdecrypt = Errdecrypt & "(CPU bus Unit error)"
                        Case "0D"
                            Errdecrypt = Errdecrypt & "(Sysmac bus N° duplication)"
                        Case "0F"
                            Errdecrypt = Errdecrypt & "(Memory error)"
                        Case "10"
                            Errdecrypt = Errdecrypt & "(SysmacBus terminator missing)"
                    End Select
                Case "26"
                    Errdecrypt = "Command error "
                    Select Case Errclassif
                        Case "01"
                            Errdecrypt = Errdecrypt & "(No protection)"
                        Case "02"
                            Errdecrypt = Errdecrypt & "(Incorrect password)"
                        Case "04"
                            Errdecrypt = Errdecrypt & "(Protected)"
                        Case "05"
                            Errdecrypt = Errdecrypt & "(Service already executing)"
                        Case "06"
                            Errdecrypt = Errdecrypt & "(Service stopped)"
                        Case "07"
                            Errdecrypt = Errdecrypt & "(No execution right)"
                        Case "08"
                            Errdecrypt = Errdecrypt & "(Settings not complete)"
                        Case "09"
                            Errdecrypt = Errdecrypt & "(Necessary items not set)"
                        Case "0A"
                            Errdecrypt = Errdecrypt & "(Number already defined)"
                        Case "0B"
                            Errdecrypt = Errdecrypt & "(Error will not clear)"
                    End Select
                ' Main codes 30 and 40 ignore the sub code entirely, so any classification under
                ' them yields the same message.
                Case "30"
                    Errdecrypt = "(Access right error)"
                Case "40"
                    Errdecrypt = "(Abort)"
            End Select
            FinsErr.Message = Errdecrypt
            ' Exist means a text was found, not merely that the code is non-zero.
            If (Errdecrypt <> "") Then
                FinsErr.Exist = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Retourne une erreur quand on exécute 0601 Read CPU unit Status
    ''' </summary>
    Private Sub Check0601Error(DoubleError As String)
        Dim ErrorWord As Integer

        ' The trailing "&" makes Val read the hex as a Long. A word such as "8000" then stays
        ' positive, 32768, and passes the test below. This first word holds the fatal error bits.
        ErrorWord = Val("&h" + DoubleError.Substring(0, 4) + "&")
        ' A zero word writes nothing. Otherwise each listed bit adds its own line, in ascending
        ' bit order. The label is right-aligned in 74 characters and the description is
        ' left-aligned in 20. Bits 1 to 5 of this word have no text and are ignored.
        If ErrorWord > 0 Then
            If (ErrorWord And 1) <> 0 Then
                ' Example: "0101" sets bits 0 and 8 and writes two lines, the watchdog timer error
                ' first and then "Cycle time over".
                Editeur.AppendText(String.Format("{0,74}{1,-20}", "Fatal error - ", "Watchgdog timer error") & vbCrLf)
            End If
            If ((ErrorWord And &H40) <> 0) Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Fatal error - ", "FALS error") & vbCrLf)
            If ((ErrorWord And &H80) <> 0) Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Fatal error - ", "Fatal SFC error") & vbCrLf)
            If ((ErrorWord And &H100) <> 0) Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Fatal error - ", "Cycle time over") & vbCrLf)
            If ((ErrorWord And &H200) <> 0) Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Fatal error - ", "program error") & vbCrLf)
            If ((ErrorWord And &H400) <> 0) Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Fatal error - ", "I/O settingS error") & vbCrLf)
            If ((ErrorWord And &H800) <> 0) Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Fatal error - ", "I/O point overflow") & vbCrLf)
            If ((ErrorWord And &H1000) <> 0) Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Fatal error - ", "CPU bus error") & vbCrLf)
            If ((ErrorWord And &H2000) <> 0) Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Fatal error - ", "duplication error") & vbCrLf)
            If ((ErrorWord And &H4000) <> 0) Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Fatal error - ", "I/O bus error") & vbCrLf)
            If ((ErrorWord And &H8000) <> 0) Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Fatal error - ", "memory error") & vbCrLf)
        End If
        ' The second four characters are the non-fatal word, so DoubleError must hold at least 8
        ' characters or Substring throws.
        ErrorWord = Val("&h" + DoubleError.Substring(4, 4) + "&")
        If ErrorWord > 0 Then
            ' Only bits 2–7, 9 and 11–14 are decoded; bits 0, 1, 8, 10 and 15 are skipped
            ' silently. Example: "0014" sets bits 2 and 4 and writes the power interruption line,
            ' then "Battery error".
            If (ErrorWord And 4) <> 0 Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Non Fatal error - ", "momentary power interruption") & vbCrLf)
            If (ErrorWord And 8) <> 0 Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Non Fatal error - ", "CPU bus unit setting error") & vbCrLf)
            If (ErrorWord And 16) <> 0 Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Non Fatal error - ", "Battery error") & vbCrLf)
            If (ErrorWord And 32) <> 0 Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Non Fatal error - ", "sysmac bus error") & vbCrLf)
            If (ErrorWord And 64) <> 0 Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Non Fatal error - ", "sysmac bus/2 error") & vbCrLf)
            If (ErrorWord And 128) <> 0 Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Non Fatal error - ", "CPU bus Unit error") & vbCrLf)
            If (ErrorWord And 512) <> 0 Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Non Fatal error - ", "I/O verification error") & vbCrLf)
            If (ErrorWord And 2048) <> 0 Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Non Fatal error - ", "non fatal SFC error") & vbCrLf)
            If (ErrorWord And 4096) <> 0 Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Non Fatal error - ", "indirect DM error") & vbCrLf)
            If (ErrorWord And 8192) <> 0 Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Non Fatal error - ", "JMP error") & vbCrLf)
            If (ErrorWord And 16384) <> 0 Then Editeur.AppendText(String.Format("{0,74}{1,-20}", "Non Fatal error - ", "FAL error") & vbCrLf)
        End If
    End Sub

End Class
