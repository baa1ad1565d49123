''' <summary>
''' Tests the CIP tab end to end. OpenCip opens Form1 on the CIP tab and aims it at StubIP without
''' calling Connect. Each test then fills the request boxes and clicks Bt_SendCIP. WaitFor polls
''' Editeur's log for the sent (&lt;--) frame, the received (--&gt;) frame or a decoded [!] line.
''' WrittenTagIsReadBack writes Counter and then restores it to 1234 (D204), the value
''' FrameLayoutAndLengthsAreWrittenBack expects to read. Each test closes the form in Finally, so a
''' failed assertion still stops it.
''' </summary>
Public Class CipTests
    Private Function OpenCip() As Form1
        Dim F = OpenForm()
        SelectTab(F, "CIP")
        F.BoxRemoteIP.Text = StubIP
        Return F
    End Function

    <Fact>
    Public Sub SendShowsTheProductNameAndSerialNumber()
        Dim F = OpenCip()
        Try
            F.CIPAttribut.Text = "07"
            F.Bt_SendCIP.PerformClick()
            Assert.True(WaitFor(Function() F.Editeur.Text.Contains("[!]: Product Name: NJ501-1500")), F.Editeur.Text)
            ' UDINT 1A2B3C4D, sent little-endian
            F.CIPAttribut.Text = "06"
            F.Bt_SendCIP.PerformClick()
            ' The serial number is logged in decimal: 0x1A2B3C4D is 439041101.
            Assert.True(WaitFor(Function() F.Editeur.Text.Contains("[!]: Serial Number: 439041101")), F.Editeur.Text)
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub FrameLayoutAndLengthsAreWrittenBack()
        Dim F = OpenCip()
        Try
            F.CIPService.Text = "4C"
            ' Service 4C must switch the form to the tag-name group, with GroupCIP_CIA hidden.
            Assert.True(F.GroupCIP_TagName.Visible And Not F.GroupCIP_CIA.Visible)
            F.ListTagName.Text = "Counter"
            F.Bt_SendCIP.PerformClick()
            ' 7-character name: segment 91 07 + name + pad = 10 bytes = 5 words; CIP request 4C 05 ... + count 0100 = 14 bytes
            Assert.Equal("07", F.CIPData_Size.Text)
            Assert.Equal("05", F.CIPPath_Size.Text)
            Assert.Equal("000E", F.EIPItem2L.Text)
            ' 0x1E = 30 bytes: 16 bytes before the request (interface handle, timeout, item count
            ' 2, empty address item, data item header B2 with its length) plus the 14-byte
            ' request. The boxes show these values big-endian, while the frame carries them
            ' little-endian (1E00, 0E00).
            Assert.Equal("001E", F.EIPlength.Text)
            ' The two string pieces join into 4C 05 91 07, followed by "Counter" in ASCII and one
            ' pad byte, since 7 is odd.
            Assert.Matches("<--: 6F001E00[0-9A-F]{8}00000000[0-9A-F]{16}00000000" & "00000000000002000000" & "0000" & "B2000E00" &
                           "4C0591074" & "36F756E74657200" & "0100\r?\n", F.Editeur.Text)
            ' Counter = 1234 (INT C3): reply service CC, status 0, type C3 00, value D204
            Assert.Matches("-->: 6F00[0-9A-F]{76}CC000000C300D204\r?\n", F.Editeur.Text)
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub WrittenTagIsReadBack()
        Dim F = OpenCip()
        Try
            F.CIPService.Text = "4D"
            F.ListTagName.Text = "Counter"
            F.CIPData_Type.Text = "C3"
            F.CIPData_Value.Text = "2909"
            F.Bt_SendCIP.PerformClick()
            ' Write Tag reply: service CD, status 0
            Assert.True(WaitFor(Function() Regex.IsMatch(F.Editeur.Text, "-->: 6F00[0-9A-F]{76}CD000000\r?\n")), F.Editeur.Text)
            F.CIPService.Text = "4C"
            F.Bt_SendCIP.PerformClick()
            ' The read reply must now carry 2909, the value just written, in place of D204.
            Assert.True(WaitFor(Function() Regex.IsMatch(F.Editeur.Text, "-->: 6F00[0-9A-F]{76}CC000000C3002909\r?\n")), F.Editeur.Text)
            ' Counter back to 1234 for the other tests
            F.CIPService.Text = "4D"
            F.CIPData_Value.Text = "D204"
            F.Bt_SendCIP.PerformClick()
            ' Two CD000000 reply lines (the first write and this restore) prove the restore was
            ' answered before the form closes.
            Assert.True(WaitFor(Function() Regex.Matches(F.Editeur.Text, "CD000000\r?\n").Count = 2), F.Editeur.Text)
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub CipErrorStatusIsShownAsText()
        Dim F = OpenCip()
        Try
            ' Class 99 gets an error status back, which the form must log as text rather than raw
            ' hex.
            F.CIPClass.Text = "99"
            F.Bt_SendCIP.PerformClick()
            Assert.True(WaitFor(Function() F.Editeur.Text.Contains("[!]: Path destination unknown")), F.Editeur.Text)
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub RedRequestIsRefused()
        Dim F = OpenCip()
        Try
            F.ListCIP.Text = "01 2"
            Assert.Equal(System.Drawing.Color.Red, F.ListCIP.ForeColor)
            F.Bt_SendCIP.PerformClick()
            ' The text in red must block the send: after 300 ms of pumping, no outgoing "<--:"
            ' line may be in the log.
            Pump(300)
            Assert.DoesNotContain("<--:", F.Editeur.Text)
        Finally
            CloseForm(F)
        End Try
    End Sub
End Class
