''' <summary>
''' Tests the MsgService tab over UDP and TCP on port 64000. OpenMS opens the tab and connects
''' before returning, so each test only has to click Bt_SendMService. WaitFor then checks Editeur
''' for the decoded [!] line. The form is closed in Finally.
''' </summary>
Public Class MsgServiceTests
    Private Function OpenMS(Udp As Boolean) As Form1
        Dim F = OpenForm()
        SelectTab(F, "MsgService")
        Connect(F, 64000, Udp)
        Return F
    End Function

    <Fact>
    Public Sub SendOverUdpShowsTheProductName()
        Dim F = OpenMS(True)
        Try
            F.Bt_SendMService.PerformClick()
            Assert.True(WaitFor(Function() F.Editeur.Text.Contains("[!]: Product Name: NJ501-1500")), F.Editeur.Text)
            ' Default request 0E / 01 / 01 / 07, first sequence number 1: 14 bytes, size 08
            Assert.Contains("<--: 010000000800000E010001000700" & vbCrLf, F.Editeur.Text)
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub SendOverTcpShowsTheProductName()
        Dim F = OpenMS(False)
        Try
            F.Bt_SendMService.PerformClick()
            Assert.True(WaitFor(Function() F.Editeur.Text.Contains("[!]: Product Name: NJ501-1500")), F.Editeur.Text)
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub ReplyWithAnotherSequenceNumberIsRejected()
        Dim F = OpenMS(True)
        Try
            F.Bt_SendMService.PerformClick()
            ' The reply still carries the sequence number sent; the box now expects another one.
            F.MS_Sequence.Text = "0999"
            Assert.True(WaitFor(Function() F.Editeur.Text.Contains("[!]: Sequence number different")), F.Editeur.Text)
            ' A mismatched reply is not decoded, so no product name may be logged.
            Assert.DoesNotContain("Product Name", F.Editeur.Text)
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub ErrorStatusIsShownAsText()
        Dim F = OpenMS(True)
        Try
            ' Service 10 gets an error status back, which the form must log as its text.
            F.MS_Service.Text = "10"
            F.Bt_SendMService.PerformClick()
            Assert.True(WaitFor(Function() F.Editeur.Text.Contains("[!]: Service not supported")), F.Editeur.Text)
        Finally
            CloseForm(F)
        End Try
    End Sub
End Class
