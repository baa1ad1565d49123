Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Me.GroupCIP_CSD.Controls.Add(Me.CIPCmd65)
        Me.GroupCIP_CSD.Controls.Add(Me.CIPCmd2items)
        Me.GroupCIP_CSD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupCIP_CSD.ForeColor = System.Drawing.Color.White
        Me.GroupCIP_CSD.Location = New System.Drawing.Point(361, 2)
        Me.GroupCIP_CSD.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupCIP_CSD.Name = "GroupCIP_CSD"
        Me.GroupCIP_CSD.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupCIP_CSD.Size = New System.Drawing.Size(386, 78)
        Me.GroupCIP_CSD.TabIndex = 25
        Me.GroupCIP_CSD.TabStop = False
        Me.GroupCIP_CSD.Text = "Command Specific Data"
        '
        'CIPCmd65
        '
        Me.CIPCmd65.Controls.Add(Me.CSD_Option)
        Me.CIPCmd65.Controls.Add(Me.Label38)
        Me.CIPCmd65.Controls.Add(Me.Label21)
        Me.CIPCmd65.Controls.Add(Me.CSD_Protocol)
        Me.CIPCmd65.Location = New System.Drawing.Point(4, 19)
        Me.CIPCmd65.Margin = New System.Windows.Forms.Padding(2)
        Me.CIPCmd65.Name = "CIPCmd65"
        Me.CIPCmd65.Size = New System.Drawing.Size(108, 46)
        Me.CIPCmd65.TabIndex = 36
        '
        'CSD_Option
        '
        Me.CSD_Option.AutoSize = True
        Me.CSD_Option.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSD_Option.ForeColor = System.Drawing.Color.Silver
        Me.CSD_Option.Location = New System.Drawing.Point(62, 28)
        Me.CSD_Option.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CSD_Option.Name = "CSD_Option"
        Me.CSD_Option.Size = New System.Drawing.Size(31, 13)
        Me.CSD_Option.TabIndex = 40
        Me.CSD_Option.Text = "0000"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Location = New System.Drawing.Point(58, 11)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(38, 13)
        Me.Label38.TabIndex = 39
        Me.Label38.Text = "Option"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(8, 11)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(46, 13)
        Me.Label21.TabIndex = 38
        Me.Label21.Text = "Protocol"
        '
        'CSD_Protocol
        '
        Me.CSD_Protocol.AutoSize = True
        Me.CSD_Protocol.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSD_Protocol.ForeColor = System.Drawing.Color.Silver
        Me.CSD_Protocol.Location = New System.Drawing.Point(16, 28)
        Me.CSD_Protocol.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CSD_Protocol.Name = "CSD_Protocol"
        Me.CSD_Protocol.Size = New System.Drawing.Size(31, 13)
        Me.CSD_Protocol.TabIndex = 37
        Me.CSD_Protocol.Text = "0001"
        '
        'CIPCmd2items
        '
        Me.CIPCmd2items.Controls.Add(Me.Label37)
        Me.CIPCmd2items.Controls.Add(Me.Label36)
        Me.CIPCmd2items.Controls.Add(Me.Label35)
        Me.CIPCmd2items.Controls.Add(Me.Label34)
        Me.CIPCmd2items.Controls.Add(Me.EIPItem1Data)
        Me.CIPCmd2items.Controls.Add(Me.Label33)
        Me.CIPCmd2items.Controls.Add(Me.Label32)
        Me.CIPCmd2items.Controls.Add(Me.Label4)
        Me.CIPCmd2items.Controls.Add(Me.EIPItem2L)
        Me.CIPCmd2items.Controls.Add(Me.EIPItem2)
        Me.CIPCmd2items.Controls.Add(Me.EIPItems)
        Me.CIPCmd2items.Controls.Add(Me.EIPItem1L)
        Me.CIPCmd2items.Controls.Add(Me.EIPItem1)
        Me.CIPCmd2items.Controls.Add(Me.Label31)
        Me.CIPCmd2items.Controls.Add(Me.EIPTimeout)
        Me.CIPCmd2items.Controls.Add(Me.EIPInterface)
        Me.CIPCmd2items.Controls.Add(Me.Label30)
        Me.CIPCmd2items.Controls.Add(Me.Label29)
        Me.CIPCmd2items.Location = New System.Drawing.Point(7, 15)
        Me.CIPCmd2items.Margin = New System.Windows.Forms.Padding(2)
        Me.CIPCmd2items.Name = "CIPCmd2items"
        Me.CIPCmd2items.Size = New System.Drawing.Size(375, 55)
        Me.CIPCmd2items.TabIndex = 37
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(329, 14)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(40, 13)
        Me.Label37.TabIndex = 69
        Me.Label37.Text = "Length"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.White
        Me.Label36.Location = New System.Drawing.Point(306, -2)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(55, 15)
        Me.Label36.TabIndex = 68
        Me.Label36.Text = "CIP Data"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(167, 1)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(51, 15)
        Me.Label35.TabIndex = 67
        Me.Label35.Text = "Address"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(241, 15)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(30, 13)
        Me.Label34.TabIndex = 66
        Me.Label34.Text = "Data"
        '
        'EIPItem1Data
        '
        Me.EIPItem1Data.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EIPItem1Data.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EIPItem1Data.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EIPItem1Data.ForeColor = System.Drawing.Color.White
        Me.EIPItem1Data.Location = New System.Drawing.Point(232, 30)
        Me.EIPItem1Data.Name = "EIPItem1Data"
        Me.EIPItem1Data.Size = New System.Drawing.Size(47, 19)
        Me.EIPItem1Data.TabIndex = 65
        Me.EIPItem1Data.Text = "00000000"
        Me.EIPItem1Data.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(194, 15)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(40, 13)
        Me.Label33.TabIndex = 64
        Me.Label33.Text = "Length"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(286, 14)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(45, 13)
        Me.Label32.TabIndex = 63
        Me.Label32.Text = "Type ID"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(147, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 62
        Me.Label4.Text = "Type ID"
        '
        'EIPItem2L
        '
        Me.EIPItem2L.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EIPItem2L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EIPItem2L.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EIPItem2L.ForeColor = System.Drawing.Color.White
        Me.EIPItem2L.Location = New System.Drawing.Point(334, 31)
        Me.EIPItem2L.Name = "EIPItem2L"
        Me.EIPItem2L.Size = New System.Drawing.Size(28, 19)
        Me.EIPItem2L.TabIndex = 61
        Me.EIPItem2L.Text = "0008"
        Me.EIPItem2L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EIPItem2
        '
        Me.EIPItem2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EIPItem2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EIPItem2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EIPItem2.ForeColor = System.Drawing.Color.White
        Me.EIPItem2.Location = New System.Drawing.Point(292, 31)
        Me.EIPItem2.Name = "EIPItem2"
        Me.EIPItem2.Size = New System.Drawing.Size(36, 19)
        Me.EIPItem2.TabIndex = 60
        Me.EIPItem2.Text = "00B2"
        Me.EIPItem2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Tip.SetToolTip(Me.EIPItem2, "B2: UCMM type")
        '
        'EIPItems
        '
        Me.EIPItems.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EIPItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EIPItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EIPItems.ForeColor = System.Drawing.Color.White
        Me.EIPItems.Location = New System.Drawing.Point(112, 31)
        Me.EIPItems.Name = "EIPItems"
        Me.EIPItems.Size = New System.Drawing.Size(28, 19)
        Me.EIPItems.TabIndex = 59
        Me.EIPItems.Text = "0002"
        Me.EIPItems.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EIPItem1L
        '
        Me.EIPItem1L.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EIPItem1L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EIPItem1L.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EIPItem1L.ForeColor = System.Drawing.Color.White
        Me.EIPItem1L.Location = New System.Drawing.Point(196, 30)
        Me.EIPItem1L.Name = "EIPItem1L"
        Me.EIPItem1L.Size = New System.Drawing.Size(28, 19)
        Me.EIPItem1L.TabIndex = 58
        Me.EIPItem1L.Text = "0000"
        Me.EIPItem1L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EIPItem1
        '
        Me.EIPItem1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EIPItem1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EIPItem1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EIPItem1.ForeColor = System.Drawing.Color.White
        Me.EIPItem1.Location = New System.Drawing.Point(153, 30)
        Me.EIPItem1.Name = "EIPItem1"
        Me.EIPItem1.Size = New System.Drawing.Size(28, 19)
        Me.EIPItem1.TabIndex = 57
        Me.EIPItem1.Text = "0000"
        Me.EIPItem1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(110, 15)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(32, 13)
        Me.Label31.TabIndex = 56
        Me.Label31.Text = "Items"
        '
        'EIPTimeout
        '
        Me.EIPTimeout.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EIPTimeout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EIPTimeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EIPTimeout.ForeColor = System.Drawing.Color.White
        Me.EIPTimeout.Location = New System.Drawing.Point(66, 30)
        Me.EIPTimeout.Name = "EIPTimeout"
        Me.EIPTimeout.Size = New System.Drawing.Size(28, 19)
        Me.EIPTimeout.TabIndex = 55
        Me.EIPTimeout.Text = "0000"
        Me.EIPTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EIPInterface
        '
        Me.EIPInterface.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EIPInterface.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EIPInterface.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EIPInterface.ForeColor = System.Drawing.Color.Silver
        Me.EIPInterface.Location = New System.Drawing.Point(7, 30)
        Me.EIPInterface.Name = "EIPInterface"
        Me.EIPInterface.ReadOnly = True
        Me.EIPInterface.Size = New System.Drawing.Size(54, 19)
        Me.EIPInterface.TabIndex = 53
        Me.EIPInterface.Text = "00000000"
        Me.EIPInterface.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(60, 14)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(45, 13)
        Me.Label30.TabIndex = 54
        Me.Label30.Text = "Timeout"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(13, 14)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(49, 13)
        Me.Label29.TabIndex = 52
        Me.Label29.Text = "Interface"
        '
        'GroupCIP_Service
        '
        Me.GroupCIP_Service.Controls.Add(Me.LabService)
        Me.GroupCIP_Service.Controls.Add(Me.LabFlecheService)
        Me.GroupCIP_Service.Controls.Add(Me.CIPService)
        Me.GroupCIP_Service.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupCIP_Service.ForeColor = System.Drawing.Color.White
        Me.GroupCIP_Service.Location = New System.Drawing.Point(4, 80)
        Me.GroupCIP_Service.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupCIP_Service.Name = "GroupCIP_Service"
        Me.GroupCIP_Service.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupCIP_Service.Size = New System.Drawing.Size(111, 70)
        Me.GroupCIP_Service.TabIndex = 27
        Me.GroupCIP_Service.TabStop = False
        Me.GroupCIP_Service.Text = "Service"
        '
        'LabService
        '
        Me.LabService.BackColor = System.Drawing.Color.Transparent
        Me.LabService.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabService.ForeColor = System.Drawing.Color.Silver
        Me.LabService.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LabService.Location = New System.Drawing.Point(5, 52)
        Me.LabService.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabService.Name = "LabService"
        Me.LabService.Size = New System.Drawing.Size(100, 14)
        Me.LabService.TabIndex = 36
        Me.LabService.Text = "Get Attribut Single"
        Me.LabService.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabFlecheService
        '
        Me.LabFlecheService.AutoSize = True
        Me.LabFlecheService.Font = New System.Drawing.Font("Webdings", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabFlecheService.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabFlecheService.Location = New System.Drawing.Point(63, 30)
        Me.LabFlecheService.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabFlecheService.Name = "LabFlecheService"
        Me.LabFlecheService.Size = New System.Drawing.Size(23, 20)
        Me.LabFlecheService.TabIndex = 34
        Me.LabFlecheService.Text = "6"
        '
        'CIPService
        '
        Me.CIPService.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CIPService.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CIPService.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CIPService.ForeColor = System.Drawing.Color.White
        Me.CIPService.Location = New System.Drawing.Point(23, 30)
        Me.CIPService.Name = "CIPService"
        Me.CIPService.Size = New System.Drawing.Size(35, 23)
        Me.CIPService.TabIndex = 19
        Me.CIPService.Text = "0E"
        Me.CIPService.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupCIP_Header
        '
        Me.GroupCIP_Header.Controls.Add(Me.LabCommand)
        Me.GroupCIP_Header.Controls.Add(Me.LabFlecheCmd)
        Me.GroupCIP_Header.Controls.Add(Me.EIPOption)
        Me.GroupCIP_Header.Controls.Add(Me.Label28)
        Me.GroupCIP_Header.Controls.Add(Me.EIPSender)
        Me.GroupCIP_Header.Controls.Add(Me.EIPStatus)
        Me.GroupCIP_Header.Controls.Add(Me.Label27)
        Me.GroupCIP_Header.Controls.Add(Me.Label26)
        Me.GroupCIP_Header.Controls.Add(Me.EIPSession)
        Me.GroupCIP_Header.Controls.Add(Me.EIPlength)
        Me.GroupCIP_Header.Controls.Add(Me.Label25)
        Me.GroupCIP_Header.Controls.Add(Me.Label24)
        Me.GroupCIP_Header.Controls.Add(Me.EIPCommand)
        Me.GroupCIP_Header.Controls.Add(Me.Label23)
        Me.GroupCIP_Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupCIP_Header.ForeColor = System.Drawing.Color.White
        Me.GroupCIP_Header.Location = New System.Drawing.Point(3, 2)
        Me.GroupCIP_Header.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupCIP_Header.Name = "GroupCIP_Header"
        Me.GroupCIP_Header.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupCIP_Header.Size = New System.Drawing.Size(354, 78)
        Me.GroupCIP_Header.TabIndex = 23
        Me.GroupCIP_Header.TabStop = False
        Me.GroupCIP_Header.Text = "Ethernet/IP Header"
        '
        'LabCommand
        '
        Me.LabCommand.AutoSize = True
        Me.LabCommand.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCommand.ForeColor = System.Drawing.Color.Silver
        Me.LabCommand.Location = New System.Drawing.Point(4, 53)
        Me.LabCommand.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabCommand.Name = "LabCommand"
        Me.LabCommand.Size = New System.Drawing.Size(77, 13)
        Me.LabCommand.TabIndex = 37
        Me.LabCommand.Text = "Send RR Data"
        Me.LabCommand.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabFlecheCmd
        '
        Me.LabFlecheCmd.AutoSize = True
        Me.LabFlecheCmd.Font = New System.Drawing.Font("Webdings", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabFlecheCmd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabFlecheCmd.Location = New System.Drawing.Point(47, 33)
        Me.LabFlecheCmd.Margin = New System.Windows.Forms.Padding(0)
        Me.LabFlecheCmd.Name = "LabFlecheCmd"
        Me.LabFlecheCmd.Size = New System.Drawing.Size(19, 17)
        Me.LabFlecheCmd.TabIndex = 33
        Me.LabFlecheCmd.Text = "6"
        '
        'EIPOption
        '
        Me.EIPOption.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EIPOption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EIPOption.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EIPOption.ForeColor = System.Drawing.Color.Silver
        Me.EIPOption.Location = New System.Drawing.Point(298, 32)
        Me.EIPOption.Name = "EIPOption"
        Me.EIPOption.ReadOnly = True
        Me.EIPOption.Size = New System.Drawing.Size(54, 19)
        Me.EIPOption.TabIndex = 32
        Me.EIPOption.Text = "00000000"
        Me.EIPOption.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(304, 17)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(38, 13)
        Me.Label28.TabIndex = 31
        Me.Label28.Text = "Option"
        '
        'EIPSender
        '
        Me.EIPSender.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EIPSender.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EIPSender.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EIPSender.ForeColor = System.Drawing.Color.Silver
        Me.EIPSender.Location = New System.Drawing.Point(208, 32)
        Me.EIPSender.Name = "EIPSender"
        Me.EIPSender.ReadOnly = True
        Me.EIPSender.Size = New System.Drawing.Size(88, 19)
        Me.EIPSender.TabIndex = 30
        Me.EIPSender.Text = "0000000000000000"
        Me.EIPSender.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EIPStatus
        '
        Me.EIPStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EIPStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EIPStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EIPStatus.ForeColor = System.Drawing.Color.Silver
        Me.EIPStatus.Location = New System.Drawing.Point(152, 32)
        Me.EIPStatus.Name = "EIPStatus"
        Me.EIPStatus.ReadOnly = True
        Me.EIPStatus.Size = New System.Drawing.Size(54, 19)
        Me.EIPStatus.TabIndex = 29
        Me.EIPStatus.Text = "00000000"
        Me.EIPStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(234, 17)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 13)
        Me.Label27.TabIndex = 28
        Me.Label27.Text = "Sender"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(161, 17)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(37, 13)
        Me.Label26.TabIndex = 27
        Me.Label26.Text = "Status"
        '
        'EIPSession
        '
        Me.EIPSession.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EIPSession.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EIPSession.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EIPSession.ForeColor = System.Drawing.Color.Silver
        Me.EIPSession.Location = New System.Drawing.Point(104, 32)
        Me.EIPSession.Name = "EIPSession"
        Me.EIPSession.ReadOnly = True
        Me.EIPSession.Size = New System.Drawing.Size(48, 19)
        Me.EIPSession.TabIndex = 26
        Me.EIPSession.Text = "00000000"
        Me.EIPSession.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EIPlength
        '
        Me.EIPlength.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EIPlength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EIPlength.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EIPlength.ForeColor = System.Drawing.Color.Silver
        Me.EIPlength.Location = New System.Drawing.Point(71, 32)
        Me.EIPlength.Name = "EIPlength"
        Me.EIPlength.ReadOnly = True
        Me.EIPlength.Size = New System.Drawing.Size(30, 19)
        Me.EIPlength.TabIndex = 25
        Me.EIPlength.Text = "0000"
        Me.EIPlength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(104, 17)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(44, 13)
        Me.Label25.TabIndex = 24
        Me.Label25.Text = "Session"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(68, 17)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(40, 13)
        Me.Label24.TabIndex = 23
        Me.Label24.Text = "Length"
        '
        'EIPCommand
        '
        Me.EIPCommand.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EIPCommand.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EIPCommand.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EIPCommand.ForeColor = System.Drawing.Color.White
        Me.EIPCommand.Location = New System.Drawing.Point(5, 30)
        Me.EIPCommand.Name = "EIPCommand"
        Me.EIPCommand.Size = New System.Drawing.Size(35, 24)
        Me.EIPCommand.TabIndex = 22
        Me.EIPCommand.Text = "006F"
        Me.EIPCommand.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(4, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(65, 15)
        Me.Label23.TabIndex = 21
        Me.Label23.Text = "Command"
        '
        'MsgService
        '
        Me.MsgService.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MsgService.Controls.Add(Me.OptionNXCSG)
        Me.MsgService.Controls.Add(Me.OptionNXEIC)
        Me.MsgService.Controls.Add(Me.OptionNX102)
        Me.MsgService.Controls.Add(Me.Label55)
        Me.MsgService.Controls.Add(Me.Bt_SendMService)
        Me.MsgService.Controls.Add(Me.GroupMS)
        Me.MsgService.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MsgService.Location = New System.Drawing.Point(4, 32)
        Me.MsgService.Name = "MsgService"
        Me.MsgService.Size = New System.Drawing.Size(758, 159)
        Me.MsgService.TabIndex = 6
        Me.MsgService.Text = "Msg Service"
        '
        'OptionNXCSG
        '
        Me.OptionNXCSG.AutoSize = True
        Me.OptionNXCSG.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionNXCSG.ForeColor = System.Drawing.Color.White
        Me.OptionNXCSG.Location = New System.Drawing.Point(493, 12)
        Me.OptionNXCSG.Margin = New System.Windows.Forms.Padding(2)
        Me.OptionNXCSG.Name = "OptionNXCSG"
        Me.OptionNXCSG.Size = New System.Drawing.Size(65, 17)
        Me.OptionNXCSG.TabIndex = 44
        Me.OptionNXCSG.Text = "NX-CSG"
        Me.OptionNXCSG.UseVisualStyleBackColor = True
        '
        'OptionNXEIC
        '
        Me.OptionNXEIC.AutoSize = True
        Me.OptionNXEIC.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionNXEIC.ForeColor = System.Drawing.Color.White
        Me.OptionNXEIC.Location = New System.Drawing.Point(313, 12)
        Me.OptionNXEIC.Margin = New System.Windows.Forms.Padding(2)
        Me.OptionNXEIC.Name = "OptionNXEIC"
        Me.OptionNXEIC.Size = New System.Drawing.Size(131, 17)
        Me.OptionNXEIC.TabIndex = 39
        Me.OptionNXEIC.Text = "NX-EIC202 (Dip 3 ON)"
        Me.OptionNXEIC.UseVisualStyleBackColor = True
        '
        'OptionNX102
        '
        Me.OptionNX102.AutoSize = True
        Me.OptionNX102.Checked = True
        Me.OptionNX102.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionNX102.ForeColor = System.Drawing.Color.White
        Me.OptionNX102.Location = New System.Drawing.Point(198, 13)
        Me.OptionNX102.Margin = New System.Windows.Forms.Padding(2)
        Me.OptionNX102.Name = "OptionNX102"
        Me.OptionNX102.Size = New System.Drawing.Size(58, 17)
        Me.OptionNX102.TabIndex = 38
        Me.OptionNX102.TabStop = True
        Me.OptionNX102.Text = "NX102"
        Me.OptionNX102.UseVisualStyleBackColor = True
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.White
        Me.Label55.Location = New System.Drawing.Point(4, 14)
        Me.Label55.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(174, 13)
        Me.Label55.TabIndex = 37
        Me.Label55.Text = "Message Service available only on "
        '
        'Bt_SendMService
        '
        Me.Bt_SendMService.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_SendMService.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Bt_SendMService.Location = New System.Drawing.Point(665, 61)
        Me.Bt_SendMService.Name = "Bt_SendMService"
        Me.Bt_SendMService.Size = New System.Drawing.Size(82, 61)
        Me.Bt_SendMService.TabIndex = 29
        Me.Bt_SendMService.Text = "Send"
        Me.Bt_SendMService.UseVisualStyleBackColor = True
        '
        'GroupMS
        '
        Me.GroupMS.Controls.Add(Me.Group_MS)
        Me.GroupMS.Controls.Add(Me.LabAttribut2)
        Me.GroupMS.Controls.Add(Me.LabClass2)
        Me.GroupMS.Controls.Add(Me.LabFlecheInstance)
        Me.GroupMS.Controls.Add(Me.LabFlecheClass2)
        Me.GroupMS.Controls.Add(Me.LabFlecheAttribut2)
        Me.GroupMS.Controls.Add(Me.LabService2)
        Me.GroupMS.Controls.Add(Me.LabFlecheService2)
        Me.GroupMS.Controls.Add(Me.Label54)
        Me.GroupMS.Controls.Add(Me.ListMS)
        Me.GroupMS.Controls.Add(Me.Label68)
        Me.GroupMS.Controls.Add(Me.TextBox12)
        Me.GroupMS.Controls.Add(Me.Label67)
        Me.GroupMS.Controls.Add(Me.MS_DataSize)
        Me.GroupMS.Controls.Add(Me.Label66)
        Me.GroupMS.Controls.Add(Me.TextBox10)
        Me.GroupMS.Controls.Add(Me.Label65)
        Me.GroupMS.Controls.Add(Me.MS_Sequence)
        Me.GroupMS.Controls.Add(Me.Label53)
        Me.GroupMS.Controls.Add(Me.MS_Attribut)
        Me.GroupMS.Controls.Add(Me.MS_Instance)
        Me.GroupMS.Controls.Add(Me.MS_Class)
        Me.GroupMS.Controls.Add(Me.Label56)
        Me.GroupMS.Controls.Add(Me.Label57)
        Me.GroupMS.Controls.Add(Me.Label58)
        Me.GroupMS.Controls.Add(Me.Label64)
        Me.GroupMS.Controls.Add(Me.MS_Service)
        Me.GroupMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupMS.ForeColor = System.Drawing.Color.White
        Me.GroupMS.Location = New System.Drawing.Point(7, 46)
        Me.GroupMS.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupMS.Name = "GroupMS"
        Me.GroupMS.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupMS.Size = New System.Drawing.Size(653, 96)
        Me.GroupMS.TabIndex = 28
        Me.GroupMS.TabStop = False
        Me.GroupMS.Text = "Request"
        '
        'Group_MS
        '
        Me.Group_MS.Controls.Add(Me.TextBox1)
        Me.Group_MS.Controls.Add(Me.LabMSUnit)
        Me.Group_MS.Controls.Add(Me.MS_Unit)
        Me.Group_MS.Controls.Add(Me.MS_SubIndex)
        Me.Group_MS.Controls.Add(Me.LabMSSub)
        Me.Group_MS.Controls.Add(Me.LabMSIndex)
        Me.Group_MS.Controls.Add(Me.MS_Index)
        Me.Group_MS.Location = New System.Drawing.Point(452, 9)
        Me.Group_MS.Name = "Group_MS"
        Me.Group_MS.Size = New System.Drawing.Size(196, 78)
        Me.Group_MS.TabIndex = 63
        Me.Group_MS.TabStop = False
        Me.Group_MS.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Silver
        Me.TextBox1.Location = New System.Drawing.Point(154, 30)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(34, 16)
        Me.TextBox1.TabIndex = 51
        Me.TextBox1.Text = "00"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabMSUnit
        '
        Me.LabMSUnit.AutoSize = True
        Me.LabMSUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMSUnit.ForeColor = System.Drawing.Color.White
        Me.LabMSUnit.Location = New System.Drawing.Point(5, 9)
        Me.LabMSUnit.Name = "LabMSUnit"
        Me.LabMSUnit.Size = New System.Drawing.Size(48, 15)
        Me.LabMSUnit.TabIndex = 16
        Me.LabMSUnit.Text = "Unit No"
        '
        'MS_Unit
        '
        Me.MS_Unit.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MS_Unit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MS_Unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MS_Unit.ForeColor = System.Drawing.Color.White
        Me.MS_Unit.Location = New System.Drawing.Point(6, 28)
        Me.MS_Unit.Name = "MS_Unit"
        Me.MS_Unit.Size = New System.Drawing.Size(45, 23)
        Me.MS_Unit.TabIndex = 15
        Me.MS_Unit.Tag = "24"
        Me.MS_Unit.Text = "0001"
        Me.MS_Unit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MS_SubIndex
        '
        Me.MS_SubIndex.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MS_SubIndex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MS_SubIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MS_SubIndex.ForeColor = System.Drawing.Color.White
        Me.MS_SubIndex.Location = New System.Drawing.Point(112, 28)
        Me.MS_SubIndex.Name = "MS_SubIndex"
        Me.MS_SubIndex.Size = New System.Drawing.Size(37, 23)
        Me.MS_SubIndex.TabIndex = 14
        Me.MS_SubIndex.Tag = "24"
        Me.MS_SubIndex.Text = "01"
        Me.MS_SubIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabMSSub
        '
        Me.LabMSSub.AutoSize = True
        Me.LabMSSub.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMSSub.ForeColor = System.Drawing.Color.White
        Me.LabMSSub.Location = New System.Drawing.Point(103, 10)
        Me.LabMSSub.Name = "LabMSSub"
        Me.LabMSSub.Size = New System.Drawing.Size(59, 15)
        Me.LabMSSub.TabIndex = 13
        Me.LabMSSub.Text = "SubIndex"
        '
        'LabMSIndex
        '
        Me.LabMSIndex.AutoSize = True
        Me.LabMSIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMSIndex.ForeColor = System.Drawing.Color.White
        Me.LabMSIndex.Location = New System.Drawing.Point(62, 9)
        Me.LabMSIndex.Name = "LabMSIndex"
        Me.LabMSIndex.Size = New System.Drawing.Size(37, 15)
        Me.LabMSIndex.TabIndex = 12
        Me.LabMSIndex.Text = "Index"
        '
        'MS_Index
        '
        Me.MS_Index.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MS_Index.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MS_Index.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MS_Index.ForeColor = System.Drawing.Color.White
        Me.MS_Index.Location = New System.Drawing.Point(59, 28)
        Me.MS_Index.Name = "MS_Index"
        Me.MS_Index.Size = New System.Drawing.Size(45, 23)
        Me.MS_Index.TabIndex = 9
        Me.MS_Index.Tag = "24"
        Me.MS_Index.Text = "1000"
        Me.MS_Index.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabAttribut2
        '
        Me.LabAttribut2.BackColor = System.Drawing.Color.Transparent
        Me.LabAttribut2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAttribut2.ForeColor = System.Drawing.Color.Silver
        Me.LabAttribut2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LabAttribut2.Location = New System.Drawing.Point(373, 61)
        Me.LabAttribut2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabAttribut2.Name = "LabAttribut2"
        Me.LabAttribut2.Size = New System.Drawing.Size(81, 18)
        Me.LabAttribut2.TabIndex = 62
        Me.LabAttribut2.Text = " Product Name"
        Me.LabAttribut2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabClass2
        '
        Me.LabClass2.BackColor = System.Drawing.Color.Transparent
        Me.LabClass2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabClass2.ForeColor = System.Drawing.Color.Silver
        Me.LabClass2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LabClass2.Location = New System.Drawing.Point(273, 61)
        Me.LabClass2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabClass2.Name = "LabClass2"
        Me.LabClass2.Size = New System.Drawing.Size(100, 18)
        Me.LabClass2.TabIndex = 61
        Me.LabClass2.Text = "Identity"
        '
        'LabFlecheInstance
        '
        Me.LabFlecheInstance.AutoSize = True
        Me.LabFlecheInstance.Font = New System.Drawing.Font("Webdings", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabFlecheInstance.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabFlecheInstance.Location = New System.Drawing.Point(369, 38)
        Me.LabFlecheInstance.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabFlecheInstance.Name = "LabFlecheInstance"
        Me.LabFlecheInstance.Size = New System.Drawing.Size(23, 20)
        Me.LabFlecheInstance.TabIndex = 60
        Me.LabFlecheInstance.Text = "6"
        '
        'LabFlecheClass2
        '
        Me.LabFlecheClass2.AutoSize = True
        Me.LabFlecheClass2.Font = New System.Drawing.Font("Webdings", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabFlecheClass2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabFlecheClass2.Location = New System.Drawing.Point(309, 39)
        Me.LabFlecheClass2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabFlecheClass2.Name = "LabFlecheClass2"
        Me.LabFlecheClass2.Size = New System.Drawing.Size(23, 20)
        Me.LabFlecheClass2.TabIndex = 59
        Me.LabFlecheClass2.Text = "6"
        '
        'LabFlecheAttribut2
        '
        Me.LabFlecheAttribut2.AutoSize = True
        Me.LabFlecheAttribut2.Font = New System.Drawing.Font("Webdings", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabFlecheAttribut2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabFlecheAttribut2.Location = New System.Drawing.Point(430, 39)
        Me.LabFlecheAttribut2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabFlecheAttribut2.Name = "LabFlecheAttribut2"
        Me.LabFlecheAttribut2.Size = New System.Drawing.Size(23, 20)
        Me.LabFlecheAttribut2.TabIndex = 58
        Me.LabFlecheAttribut2.Text = "6"
        '
        'LabService2
        '
        Me.LabService2.BackColor = System.Drawing.Color.Transparent
        Me.LabService2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabService2.ForeColor = System.Drawing.Color.Silver
        Me.LabService2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LabService2.Location = New System.Drawing.Point(159, 61)
        Me.LabService2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabService2.Name = "LabService2"
        Me.LabService2.Size = New System.Drawing.Size(100, 18)
        Me.LabService2.TabIndex = 57
        Me.LabService2.Text = "Get Attribut Single"
        Me.LabService2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabFlecheService2
        '
        Me.LabFlecheService2.AutoSize = True
        Me.LabFlecheService2.Font = New System.Drawing.Font("Webdings", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabFlecheService2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabFlecheService2.Location = New System.Drawing.Point(238, 38)
        Me.LabFlecheService2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabFlecheService2.Name = "LabFlecheService2"
        Me.LabFlecheService2.Size = New System.Drawing.Size(23, 20)
        Me.LabFlecheService2.TabIndex = 56
        Me.LabFlecheService2.Text = "6"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.White
        Me.Label54.Location = New System.Drawing.Point(532, 15)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(33, 15)
        Me.Label54.TabIndex = 55
        Me.Label54.Text = "Data"
        '
        'ListMS
        '
        Me.ListMS.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ListMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ListMS.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListMS.ForeColor = System.Drawing.Color.White
        Me.ListMS.FormattingEnabled = True
        Me.ListMS.ItemHeight = 16
        Me.ListMS.Location = New System.Drawing.Point(456, 36)
        Me.ListMS.Name = "ListMS"
        Me.ListMS.Size = New System.Drawing.Size(186, 24)
        Me.ListMS.TabIndex = 12
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.Silver
        Me.Label68.Location = New System.Drawing.Point(148, 17)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(32, 15)
        Me.Label68.TabIndex = 51
        Me.Label68.Text = "Res."
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox12.ForeColor = System.Drawing.Color.Silver
        Me.TextBox12.Location = New System.Drawing.Point(145, 38)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(34, 16)
        Me.TextBox12.TabIndex = 50
        Me.TextBox12.Text = "00"
        Me.TextBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.Silver
        Me.Label67.Location = New System.Drawing.Point(110, 17)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(31, 15)
        Me.Label67.TabIndex = 49
        Me.Label67.Text = "Size"
        '
        'MS_DataSize
        '
        Me.MS_DataSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MS_DataSize.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MS_DataSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MS_DataSize.ForeColor = System.Drawing.Color.Silver
        Me.MS_DataSize.Location = New System.Drawing.Point(109, 39)
        Me.MS_DataSize.Name = "MS_DataSize"
        Me.MS_DataSize.Size = New System.Drawing.Size(34, 16)
        Me.MS_DataSize.TabIndex = 48
        Me.MS_DataSize.Text = "08"
        Me.MS_DataSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.Silver
        Me.Label66.Location = New System.Drawing.Point(73, 17)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(32, 15)
        Me.Label66.TabIndex = 47
        Me.Label66.Text = "Res."
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox10.ForeColor = System.Drawing.Color.Silver
        Me.TextBox10.Location = New System.Drawing.Point(70, 38)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(34, 16)
        Me.TextBox10.TabIndex = 46
        Me.TextBox10.Text = "0000"
        Me.TextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.White
        Me.Label65.Location = New System.Drawing.Point(15, 17)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(44, 15)
        Me.Label65.TabIndex = 45
        Me.Label65.Text = "Seq n°"
        '
        'MS_Sequence
        '
        Me.MS_Sequence.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MS_Sequence.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MS_Sequence.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MS_Sequence.ForeColor = System.Drawing.Color.White
        Me.MS_Sequence.Location = New System.Drawing.Point(10, 35)
        Me.MS_Sequence.Name = "MS_Sequence"
        Me.MS_Sequence.Size = New System.Drawing.Size(49, 23)
        Me.MS_Sequence.TabIndex = 44
        Me.MS_Sequence.Text = "0001"
        Me.MS_Sequence.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Silver
        Me.Label53.Location = New System.Drawing.Point(5, 51)
        Me.Label53.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(102, 18)
        Me.Label53.TabIndex = 43
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MS_Attribut
        '
        Me.MS_Attribut.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MS_Attribut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MS_Attribut.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MS_Attribut.ForeColor = System.Drawing.Color.White
        Me.MS_Attribut.Location = New System.Drawing.Point(398, 37)
        Me.MS_Attribut.Name = "MS_Attribut"
        Me.MS_Attribut.Size = New System.Drawing.Size(31, 23)
        Me.MS_Attribut.TabIndex = 10
        Me.MS_Attribut.Tag = ""
        Me.MS_Attribut.Text = "07"
        Me.MS_Attribut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MS_Instance
        '
        Me.MS_Instance.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MS_Instance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MS_Instance.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MS_Instance.ForeColor = System.Drawing.Color.White
        Me.MS_Instance.Location = New System.Drawing.Point(340, 36)
        Me.MS_Instance.Name = "MS_Instance"
        Me.MS_Instance.Size = New System.Drawing.Size(28, 23)
        Me.MS_Instance.TabIndex = 8
        Me.MS_Instance.Tag = "24"
        Me.MS_Instance.Text = "01"
        Me.MS_Instance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MS_Class
        '
        Me.MS_Class.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MS_Class.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MS_Class.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MS_Class.ForeColor = System.Drawing.Color.White
        Me.MS_Class.Location = New System.Drawing.Point(273, 36)
        Me.MS_Class.Name = "MS_Class"
        Me.MS_Class.Size = New System.Drawing.Size(35, 23)
        Me.MS_Class.TabIndex = 20
        Me.MS_Class.Text = "01"
        Me.MS_Class.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.White
        Me.Label56.Location = New System.Drawing.Point(395, 16)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(51, 15)
        Me.Label56.TabIndex = 11
        Me.Label56.Text = "Attribute"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.White
        Me.Label57.Location = New System.Drawing.Point(338, 16)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(53, 15)
        Me.Label57.TabIndex = 9
        Me.Label57.Text = "Instance"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.White
        Me.Label58.Location = New System.Drawing.Point(276, 16)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(37, 15)
        Me.Label58.TabIndex = 7
        Me.Label58.Text = "Class"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.White
        Me.Label64.Location = New System.Drawing.Point(193, 17)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(47, 15)
        Me.Label64.TabIndex = 5
        Me.Label64.Text = "Service"
        '
        'MS_Service
        '
        Me.MS_Service.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MS_Service.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MS_Service.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MS_Service.ForeColor = System.Drawing.Color.White
        Me.MS_Service.Location = New System.Drawing.Point(201, 36)
        Me.MS_Service.Name = "MS_Service"
        Me.MS_Service.Size = New System.Drawing.Size(35, 23)
        Me.MS_Service.TabIndex = 19
        Me.MS_Service.Text = "0E"
        Me.MS_Service.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FINS
        '
        Me.FINS.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FINS.Controls.Add(Me.PanelFINSSendEvery)
        Me.FINS.Controls.Add(Me.LabFins)
        Me.FINS.Controls.Add(Me.LabFlecheFins)
        Me.FINS.Controls.Add(Me.LabFINSReq)
        Me.FINS.Controls.Add(Me.Bt_SendFins)
        Me.FINS.Controls.Add(Me.ListFINS)
        Me.FINS.Controls.Add(Me.FINSHeader)
        Me.FINS.Controls.Add(Me.FINS_TCPHeader)
        Me.FINS.Location = New System.Drawing.Point(4, 32)
        Me.FINS.Name = "FINS"
        Me.FINS.Padding = New System.Windows.Forms.Padding(3)
        Me.FINS.Size = New System.Drawing.Size(758, 159)
        Me.FINS.TabIndex = 1
        Me.FINS.Text = "FINS"
        '
        'PanelFINSSendEvery
        '
        Me.PanelFINSSendEvery.Controls.Add(Me.OptionFINSSendCycle)
        Me.PanelFINSSendEvery.Controls.Add(Me.CycleFINS)
        Me.PanelFINSSendEvery.Controls.Add(Me.Label73)
        Me.PanelFINSSendEvery.Location = New System.Drawing.Point(613, 127)
        Me.PanelFINSSendEvery.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelFINSSendEvery.Name = "PanelFINSSendEvery"
        Me.PanelFINSSendEvery.Size = New System.Drawing.Size(139, 30)
        Me.PanelFINSSendEvery.TabIndex = 72
        '
        'OptionFINSSendCycle
        '
        Me.OptionFINSSendCycle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionFINSSendCycle.ForeColor = System.Drawing.Color.White
        Me.OptionFINSSendCycle.Location = New System.Drawing.Point(3, 3)
        Me.OptionFINSSendCycle.Name = "OptionFINSSendCycle"
        Me.OptionFINSSendCycle.Size = New System.Drawing.Size(56, 20)
        Me.OptionFINSSendCycle.TabIndex = 40
        Me.OptionFINSSendCycle.Text = "Every"
        Me.Tip.SetToolTip(Me.OptionFINSSendCycle, "Cyclic send or refresh")
        Me.OptionFINSSendCycle.UseVisualStyleBackColor = True
        '
        'CycleFINS
        '
        Me.CycleFINS.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CycleFINS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CycleFINS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CycleFINS.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.CycleFINS.Location = New System.Drawing.Point(64, 2)
        Me.CycleFINS.Margin = New System.Windows.Forms.Padding(2)
        Me.CycleFINS.Name = "CycleFINS"
        Me.CycleFINS.Size = New System.Drawing.Size(43, 21)
        Me.CycleFINS.TabIndex = 68
        Me.CycleFINS.Text = "1000"
        Me.CycleFINS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.White
        Me.Label73.Location = New System.Drawing.Point(109, 4)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(24, 15)
        Me.Label73.TabIndex = 69
        Me.Label73.Text = "ms"
        '
    End Sub

End Class
