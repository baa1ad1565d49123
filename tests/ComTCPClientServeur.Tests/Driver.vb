''' <summary>Drives Form1 as a user does: set boxes, click, pump the message loop until a deadline.</summary>
Public Module Driver
    ''' <summary>Address of the stand-in (tests/run sets it to the other network namespace).</summary>
    Public ReadOnly StubIP As String = If(Environment.GetEnvironmentVariable("STUB_IP"), "127.0.0.1")

    Public Function OpenForm() As Form1
        Dim F As New Form1()
        F.Show()
        Pump(300)
        Return F
    End Function

    ''' <summary>Pumps messages until Condition holds or Ms pass; returns Condition.</summary>
    Public Function WaitFor(Condition As Func(Of Boolean), Optional Ms As Integer = 5000) As Boolean
        Dim Fin As Date = Now.AddMilliseconds(Ms)
        Do
            Application.DoEvents()
            If Condition() Then Return True
            Thread.Sleep(5)
        Loop Until Now > Fin
        Return Condition()
    End Function

    Public Sub Pump(Ms As Integer)
        WaitFor(Function() False, Ms)
    End Sub

    ''' <summary>Raises a label's Click as a mouse click on it does (labels have no PerformClick).</summary>
    Public Sub Clic(C As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, {EventArgs.Empty})
        Pump(100)
    End Sub

    Public Sub SelectTab(F As Form1, Name As String)
        F.TabC.SelectedTab = F.TabC.TabPages.Cast(Of TabPage).First(Function(p) p.Name = Name)
        Pump(100)
    End Sub

    ''' <summary>Start as TCP client, TCP server or UDP to the stand-in (or Remote) on Port; waits for "Stop".</summary>
    Public Sub Connect(F As Form1, Port As Integer, Optional Udp As Boolean = False, Optional Server As Boolean = False, Optional Remote As String = Nothing)
        If Udp Then F.SelectionUDP.Checked = True Else F.SelectionTCP.Checked = True
        If Server Then F.SelectionServer.Checked = True Else F.SelectionClient.Checked = True
        F.BoxRemoteIP.Text = If(Remote, StubIP)
        F.BoxRemotePort.Text = Port.ToString
        If F.BoxLocalPort.Text = "" Then F.BoxLocalPort.Text = Port.ToString
        F.BtStart.PerformClick()
        Assert.True(WaitFor(Function() F.BtStart.Text = "Stop"), "Start did not connect: " & F.BoxReport.Text)
    End Sub

    ''' <summary>A checked cycle option sends at least 4 times; once unchecked, Envois stops growing.</summary>
    Public Sub CycleRepeatsThenStops(Cycle As CheckBox, Envois As Func(Of Integer))
        Cycle.Checked = True
        Assert.True(WaitFor(Function() Envois() >= 4))
        Cycle.Checked = False
        Pump(300)
        Dim Fin As Integer = Envois()
        Pump(500)
        Assert.Equal(Fin, Envois())
    End Sub

    Public Sub CloseForm(F As Form1)
        If F.BtStart.Text = "Stop" Then
            F.BtStart.PerformClick()
            WaitFor(Function() F.BtStart.Text = "Start", 2000)
        End If
        F.Close()
        F.Dispose()
        Pump(100)
    End Sub
End Module
