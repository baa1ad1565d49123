Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        'LabFins
        '
        Me.LabFins.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFins.ForeColor = System.Drawing.Color.Silver
        Me.LabFins.Location = New System.Drawing.Point(8, 118)
        Me.LabFins.Name = "LabFins"
        Me.LabFins.Size = New System.Drawing.Size(600, 36)
        Me.LabFins.TabIndex = 1
        '
        'LabFlecheFins
        '
        Me.LabFlecheFins.AutoSize = True
        Me.LabFlecheFins.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabFlecheFins.Font = New System.Drawing.Font("Webdings", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabFlecheFins.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabFlecheFins.Location = New System.Drawing.Point(172, 70)
        Me.LabFlecheFins.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabFlecheFins.Name = "LabFlecheFins"
        Me.LabFlecheFins.Size = New System.Drawing.Size(23, 20)
        Me.LabFlecheFins.TabIndex = 2
        Me.LabFlecheFins.Text = "6"
        Me.Tip.SetToolTip(Me.LabFlecheFins, "FINS command examples")
        '
        'LabFINSReq
        '
        Me.LabFINSReq.AutoSize = True
        Me.LabFINSReq.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFINSReq.ForeColor = System.Drawing.Color.White
        Me.LabFINSReq.Location = New System.Drawing.Point(8, 72)
        Me.LabFINSReq.Name = "LabFINSReq"
        Me.LabFINSReq.Size = New System.Drawing.Size(162, 15)
        Me.LabFINSReq.TabIndex = 3
        Me.LabFINSReq.Text = "Command code + data (hex)"
        '
        'Bt_SendFins
        '
        Me.Bt_SendFins.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_SendFins.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Bt_SendFins.Location = New System.Drawing.Point(646, 62)
        Me.Bt_SendFins.Name = "Bt_SendFins"
        Me.Bt_SendFins.Size = New System.Drawing.Size(82, 60)
        Me.Bt_SendFins.TabIndex = 4
        Me.Bt_SendFins.Text = "Send"
        Me.Bt_SendFins.UseVisualStyleBackColor = True
        '
        'ListFINS
        '
        Me.ListFINS.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ListFINS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ListFINS.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListFINS.ForeColor = System.Drawing.Color.White
        Me.ListFINS.FormattingEnabled = True
        Me.ListFINS.ItemHeight = 16
        Me.ListFINS.Location = New System.Drawing.Point(8, 90)
        Me.ListFINS.Name = "ListFINS"
        Me.ListFINS.Size = New System.Drawing.Size(606, 24)
        Me.ListFINS.TabIndex = 5
        '
        'FINSHeader
        '
        Me.FINSHeader.Controls.Add(Me.Label51)
        Me.FINSHeader.Controls.Add(Me.Label50)
        Me.FINSHeader.Controls.Add(Me.Label49)
        Me.FINSHeader.Controls.Add(Me.Label48)
        Me.FINSHeader.Controls.Add(Me.Label47)
        Me.FINSHeader.Controls.Add(Me.Label46)
        Me.FINSHeader.Controls.Add(Me.Label45)
        Me.FINSHeader.Controls.Add(Me.Label44)
        Me.FINSHeader.Controls.Add(Me.Label43)
        Me.FINSHeader.Controls.Add(Me.Label42)
        Me.FINSHeader.Controls.Add(Me.SID)
        Me.FINSHeader.Controls.Add(Me.SA2)
        Me.FINSHeader.Controls.Add(Me.SA1)
        Me.FINSHeader.Controls.Add(Me.SNA)
        Me.FINSHeader.Controls.Add(Me.DA2)
        Me.FINSHeader.Controls.Add(Me.DA1)
        Me.FINSHeader.Controls.Add(Me.DNA)
        Me.FINSHeader.Controls.Add(Me.GCT)
        Me.FINSHeader.Controls.Add(Me.RSV)
        Me.FINSHeader.Controls.Add(Me.ICF)
        Me.FINSHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FINSHeader.ForeColor = System.Drawing.Color.White
        Me.FINSHeader.Location = New System.Drawing.Point(6, 4)
        Me.FINSHeader.Margin = New System.Windows.Forms.Padding(2)
        Me.FINSHeader.Name = "FINSHeader"
        Me.FINSHeader.Padding = New System.Windows.Forms.Padding(2)
        Me.FINSHeader.Size = New System.Drawing.Size(328, 64)
        Me.FINSHeader.TabIndex = 6
        Me.FINSHeader.TabStop = False
        Me.FINSHeader.Text = "FINS Header"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.White
        Me.Label51.Location = New System.Drawing.Point(295, 17)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(26, 13)
        Me.Label51.TabIndex = 1
        Me.Label51.Text = "SID"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.White
        Me.Label50.Location = New System.Drawing.Point(263, 17)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(26, 13)
        Me.Label50.TabIndex = 2
        Me.Label50.Text = "SA2"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Location = New System.Drawing.Point(231, 17)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(26, 13)
        Me.Label49.TabIndex = 3
        Me.Label49.Text = "SA1"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.White
        Me.Label48.Location = New System.Drawing.Point(199, 17)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(26, 13)
        Me.Label48.TabIndex = 4
        Me.Label48.Text = "SNA"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.Location = New System.Drawing.Point(167, 17)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(26, 13)
        Me.Label47.TabIndex = 5
        Me.Label47.Text = "DA2"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.White
        Me.Label46.Location = New System.Drawing.Point(135, 17)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(26, 13)
        Me.Label46.TabIndex = 6
        Me.Label46.Text = "DA1"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.White
        Me.Label45.Location = New System.Drawing.Point(103, 17)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(26, 13)
        Me.Label45.TabIndex = 7
        Me.Label45.Text = "DNA"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Location = New System.Drawing.Point(71, 17)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(26, 13)
        Me.Label44.TabIndex = 8
        Me.Label44.Text = "GCT"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Location = New System.Drawing.Point(39, 17)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(26, 13)
        Me.Label43.TabIndex = 9
        Me.Label43.Text = "RSV"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.White
        Me.Label42.Location = New System.Drawing.Point(7, 17)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(26, 13)
        Me.Label42.TabIndex = 10
        Me.Label42.Text = "ICF"
        '
        'SID
        '
        Me.SID.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.SID.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SID.ForeColor = System.Drawing.Color.White
        Me.SID.Location = New System.Drawing.Point(294, 33)
        Me.SID.MaxLength = 2
        Me.SID.Name = "SID"
        Me.SID.Size = New System.Drawing.Size(28, 23)
        Me.SID.TabIndex = 11
        Me.SID.Text = "00"
        Me.SID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SA2
        '
        Me.SA2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SA2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SA2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.SA2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SA2.ForeColor = System.Drawing.Color.White
        Me.SA2.Location = New System.Drawing.Point(262, 33)
        Me.SA2.MaxLength = 2
        Me.SA2.Name = "SA2"
        Me.SA2.Size = New System.Drawing.Size(28, 23)
        Me.SA2.TabIndex = 12
        Me.SA2.Text = "00"
        Me.SA2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SA1
        '
        Me.SA1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SA1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.SA1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SA1.ForeColor = System.Drawing.Color.White
        Me.SA1.Location = New System.Drawing.Point(230, 33)
        Me.SA1.MaxLength = 2
        Me.SA1.Name = "SA1"
        Me.SA1.Size = New System.Drawing.Size(28, 23)
        Me.SA1.TabIndex = 13
        Me.SA1.Text = "00"
        Me.SA1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SNA
        '
        Me.SNA.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SNA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SNA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.SNA.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SNA.ForeColor = System.Drawing.Color.White
        Me.SNA.Location = New System.Drawing.Point(198, 33)
        Me.SNA.MaxLength = 2
        Me.SNA.Name = "SNA"
        Me.SNA.Size = New System.Drawing.Size(28, 23)
        Me.SNA.TabIndex = 14
        Me.SNA.Text = "00"
        Me.SNA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DA2
        '
        Me.DA2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DA2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DA2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DA2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DA2.ForeColor = System.Drawing.Color.White
        Me.DA2.Location = New System.Drawing.Point(166, 33)
        Me.DA2.MaxLength = 2
        Me.DA2.Name = "DA2"
        Me.DA2.Size = New System.Drawing.Size(28, 23)
        Me.DA2.TabIndex = 15
        Me.DA2.Text = "00"
        Me.DA2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DA1
        '
        Me.DA1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DA1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DA1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DA1.ForeColor = System.Drawing.Color.White
        Me.DA1.Location = New System.Drawing.Point(134, 33)
        Me.DA1.MaxLength = 2
        Me.DA1.Name = "DA1"
        Me.DA1.Size = New System.Drawing.Size(28, 23)
        Me.DA1.TabIndex = 16
        Me.DA1.Text = "00"
        Me.DA1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DNA
        '
        Me.DNA.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DNA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DNA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DNA.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNA.ForeColor = System.Drawing.Color.White
        Me.DNA.Location = New System.Drawing.Point(102, 33)
        Me.DNA.MaxLength = 2
        Me.DNA.Name = "DNA"
        Me.DNA.Size = New System.Drawing.Size(28, 23)
        Me.DNA.TabIndex = 17
        Me.DNA.Text = "00"
        Me.DNA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GCT
        '
        Me.GCT.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GCT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GCT.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.GCT.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GCT.ForeColor = System.Drawing.Color.White
        Me.GCT.Location = New System.Drawing.Point(70, 33)
        Me.GCT.MaxLength = 2
        Me.GCT.Name = "GCT"
        Me.GCT.Size = New System.Drawing.Size(28, 23)
        Me.GCT.TabIndex = 18
        Me.GCT.Text = "02"
        Me.GCT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RSV
        '
        Me.RSV.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RSV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RSV.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RSV.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RSV.ForeColor = System.Drawing.Color.White
        Me.RSV.Location = New System.Drawing.Point(38, 33)
        Me.RSV.MaxLength = 2
        Me.RSV.Name = "RSV"
        Me.RSV.Size = New System.Drawing.Size(28, 23)
        Me.RSV.TabIndex = 19
        Me.RSV.Text = "00"
        Me.RSV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ICF
        '
        Me.ICF.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ICF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ICF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ICF.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ICF.ForeColor = System.Drawing.Color.White
        Me.ICF.Location = New System.Drawing.Point(6, 33)
        Me.ICF.MaxLength = 2
        Me.ICF.Name = "ICF"
        Me.ICF.Size = New System.Drawing.Size(28, 23)
        Me.ICF.TabIndex = 20
        Me.ICF.Text = "80"
        Me.ICF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FINS_TCPHeader
        '
        Me.FINS_TCPHeader.Controls.Add(Me.Label1)
        Me.FINS_TCPHeader.Controls.Add(Me.BoxLength)
        Me.FINS_TCPHeader.Controls.Add(Me.TextBox4)
        Me.FINS_TCPHeader.Controls.Add(Me.Label9)
        Me.FINS_TCPHeader.Controls.Add(Me.Label8)
        Me.FINS_TCPHeader.Controls.Add(Me.Label7)
        Me.FINS_TCPHeader.Controls.Add(Me.TextBox3)
        Me.FINS_TCPHeader.Controls.Add(Me.TextBox2)
        Me.FINS_TCPHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FINS_TCPHeader.ForeColor = System.Drawing.Color.White
        Me.FINS_TCPHeader.Location = New System.Drawing.Point(340, 4)
        Me.FINS_TCPHeader.Margin = New System.Windows.Forms.Padding(2)
        Me.FINS_TCPHeader.Name = "FINS_TCPHeader"
        Me.FINS_TCPHeader.Padding = New System.Windows.Forms.Padding(2)
        Me.FINS_TCPHeader.Size = New System.Drawing.Size(262, 64)
        Me.FINS_TCPHeader.TabIndex = 21
        Me.FINS_TCPHeader.TabStop = False
        Me.FINS_TCPHeader.Text = "FINS/TCP Header"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(72, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Length"
        '
        'BoxLength
        '
        Me.BoxLength.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BoxLength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoxLength.ForeColor = System.Drawing.Color.Silver
        Me.BoxLength.Location = New System.Drawing.Point(72, 35)
        Me.BoxLength.MaxLength = 8
        Me.BoxLength.Name = "BoxLength"
        Me.BoxLength.ReadOnly = True
        Me.BoxLength.Size = New System.Drawing.Size(58, 19)
        Me.BoxLength.TabIndex = 2
        Me.BoxLength.Text = "0000000C"
        Me.BoxLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.Silver
        Me.TextBox4.Location = New System.Drawing.Point(200, 35)
        Me.TextBox4.MaxLength = 8
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(58, 19)
        Me.TextBox4.TabIndex = 3
        Me.TextBox4.Text = "00000000"
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(200, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Error code"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(136, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Command"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(8, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Header"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.Silver
        Me.TextBox3.Location = New System.Drawing.Point(136, 35)
        Me.TextBox3.MaxLength = 8
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(58, 19)
        Me.TextBox3.TabIndex = 7
        Me.TextBox3.Text = "00000002"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Silver
        Me.TextBox2.Location = New System.Drawing.Point(8, 35)
        Me.TextBox2.MaxLength = 8
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(58, 19)
        Me.TextBox2.TabIndex = 8
        Me.TextBox2.Text = "46494E53"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Modbus
        '
        Me.Modbus.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Modbus.Controls.Add(Me.PanelSendEvery)
        Me.Modbus.Controls.Add(Me.LabFlecheModbus)
        Me.Modbus.Controls.Add(Me.LabModbus)
        Me.Modbus.Controls.Add(Me.LabModbusReq)
        Me.Modbus.Controls.Add(Me.ListModbus)
        Me.Modbus.Controls.Add(Me.GroupBox2)
        Me.Modbus.Controls.Add(Me.Bt_SendMbus)
        Me.Modbus.Location = New System.Drawing.Point(4, 32)
        Me.Modbus.Name = "Modbus"
        Me.Modbus.Padding = New System.Windows.Forms.Padding(3)
        Me.Modbus.Size = New System.Drawing.Size(758, 159)
        Me.Modbus.TabIndex = 3
        Me.Modbus.Text = "Modbus"
        '
        'PanelSendEvery
        '
        Me.PanelSendEvery.Controls.Add(Me.OptionMdbSendCycle)
        Me.PanelSendEvery.Controls.Add(Me.CycleMdb)
        Me.PanelSendEvery.Controls.Add(Me.Label52)
        Me.PanelSendEvery.Location = New System.Drawing.Point(596, 92)
        Me.PanelSendEvery.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelSendEvery.Name = "PanelSendEvery"
        Me.PanelSendEvery.Size = New System.Drawing.Size(139, 30)
        Me.PanelSendEvery.TabIndex = 1
        '
        'OptionMdbSendCycle
        '
        Me.OptionMdbSendCycle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionMdbSendCycle.ForeColor = System.Drawing.Color.White
        Me.OptionMdbSendCycle.Location = New System.Drawing.Point(3, 3)
        Me.OptionMdbSendCycle.Name = "OptionMdbSendCycle"
        Me.OptionMdbSendCycle.Size = New System.Drawing.Size(56, 20)
        Me.OptionMdbSendCycle.TabIndex = 2
        Me.OptionMdbSendCycle.Text = "Every"
        Me.Tip.SetToolTip(Me.OptionMdbSendCycle, "Cyclic send or refresh")
        Me.OptionMdbSendCycle.UseVisualStyleBackColor = True
        '
        'CycleMdb
        '
        Me.CycleMdb.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CycleMdb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CycleMdb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CycleMdb.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.CycleMdb.Location = New System.Drawing.Point(64, 2)
        Me.CycleMdb.Margin = New System.Windows.Forms.Padding(2)
        Me.CycleMdb.Name = "CycleMdb"
        Me.CycleMdb.Size = New System.Drawing.Size(43, 21)
        Me.CycleMdb.TabIndex = 3
        Me.CycleMdb.Text = "1000"
        Me.CycleMdb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.White
        Me.Label52.Location = New System.Drawing.Point(109, 4)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(24, 15)
        Me.Label52.TabIndex = 4
        Me.Label52.Text = "ms"
        '
        'LabFlecheModbus
        '
        Me.LabFlecheModbus.AutoSize = True
        Me.LabFlecheModbus.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabFlecheModbus.Font = New System.Drawing.Font("Webdings", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabFlecheModbus.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabFlecheModbus.Location = New System.Drawing.Point(196, 70)
        Me.LabFlecheModbus.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabFlecheModbus.Name = "LabFlecheModbus"
        Me.LabFlecheModbus.Size = New System.Drawing.Size(23, 20)
        Me.LabFlecheModbus.TabIndex = 5
        Me.LabFlecheModbus.Text = "6"
        Me.Tip.SetToolTip(Me.LabFlecheModbus, "Modbus command examples")
        '
        'LabModbus
        '
        Me.LabModbus.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabModbus.ForeColor = System.Drawing.Color.Silver
        Me.LabModbus.Location = New System.Drawing.Point(8, 118)
        Me.LabModbus.Name = "LabModbus"
        Me.LabModbus.Size = New System.Drawing.Size(546, 36)
        Me.LabModbus.TabIndex = 6
        '
        'LabModbusReq
        '
        Me.LabModbusReq.AutoSize = True
        Me.LabModbusReq.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabModbusReq.ForeColor = System.Drawing.Color.White
        Me.LabModbusReq.Location = New System.Drawing.Point(8, 72)
        Me.LabModbusReq.Name = "LabModbusReq"
        Me.LabModbusReq.Size = New System.Drawing.Size(186, 15)
        Me.LabModbusReq.TabIndex = 7
        Me.LabModbusReq.Text = "Unit ID + function + data (hex)"
        '
        'ListModbus
        '
        Me.ListModbus.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ListModbus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ListModbus.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListModbus.ForeColor = System.Drawing.Color.White
        Me.ListModbus.FormattingEnabled = True
        Me.ListModbus.ItemHeight = 16
        Me.ListModbus.Location = New System.Drawing.Point(8, 90)
        Me.ListModbus.Name = "ListModbus"
        Me.ListModbus.Size = New System.Drawing.Size(546, 24)
        Me.ListModbus.TabIndex = 8
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.BoxProtocID)
        Me.GroupBox2.Controls.Add(Me.BoxMBAPlength)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.BoxTransID)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(6, 4)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Size = New System.Drawing.Size(250, 64)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "MBAP Header"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(188, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 13)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Length"
        '
        'BoxProtocID
        '
        Me.BoxProtocID.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BoxProtocID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxProtocID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.BoxProtocID.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoxProtocID.ForeColor = System.Drawing.Color.White
        Me.BoxProtocID.Location = New System.Drawing.Point(104, 33)
        Me.BoxProtocID.MaxLength = 4
        Me.BoxProtocID.Name = "BoxProtocID"
        Me.BoxProtocID.Size = New System.Drawing.Size(45, 23)
        Me.BoxProtocID.TabIndex = 11
        Me.BoxProtocID.Text = "0000"
        Me.BoxProtocID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxMBAPlength
        '
        Me.BoxMBAPlength.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BoxMBAPlength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxMBAPlength.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoxMBAPlength.ForeColor = System.Drawing.Color.Silver
        Me.BoxMBAPlength.Location = New System.Drawing.Point(188, 33)
        Me.BoxMBAPlength.MaxLength = 4
        Me.BoxMBAPlength.Name = "BoxMBAPlength"
        Me.BoxMBAPlength.ReadOnly = True
        Me.BoxMBAPlength.Size = New System.Drawing.Size(45, 23)
        Me.BoxMBAPlength.TabIndex = 12
        Me.BoxMBAPlength.Text = "0006"
        Me.BoxMBAPlength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(96, 17)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(62, 13)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "Protocol ID"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(6, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(79, 13)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "Transaction ID"
        '
        'BoxTransID
        '
        Me.BoxTransID.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BoxTransID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxTransID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.BoxTransID.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoxTransID.ForeColor = System.Drawing.Color.White
        Me.BoxTransID.Location = New System.Drawing.Point(20, 33)
        Me.BoxTransID.MaxLength = 4
        Me.BoxTransID.Name = "BoxTransID"
        Me.BoxTransID.Size = New System.Drawing.Size(45, 23)
        Me.BoxTransID.TabIndex = 15
        Me.BoxTransID.Text = "0000"
        Me.BoxTransID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Bt_SendMbus
        '
        Me.Bt_SendMbus.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_SendMbus.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Bt_SendMbus.Location = New System.Drawing.Point(596, 24)
        Me.Bt_SendMbus.Name = "Bt_SendMbus"
        Me.Bt_SendMbus.Size = New System.Drawing.Size(82, 60)
        Me.Bt_SendMbus.TabIndex = 16
        Me.Bt_SendMbus.Text = "Send"
        Me.Bt_SendMbus.UseVisualStyleBackColor = True
        '
        'Terminal
        '
        Me.Terminal.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Terminal.Controls.Add(Me.PanelTermSendEvery)
        Me.Terminal.Controls.Add(Me.ClearListTerm)
        Me.Terminal.Controls.Add(Me.GroupBoxBtTerm)
        Me.Terminal.Controls.Add(Me.LabAscBin)
        Me.Terminal.Controls.Add(Me.SelectionTermBin)
        Me.Terminal.Controls.Add(Me.SelectionTermAscii)
        Me.Terminal.Controls.Add(Me.LabTerm)
        Me.Terminal.Controls.Add(Me.ListTerm)
        Me.Terminal.Controls.Add(Me.OptionAutoReply)
        Me.Terminal.Controls.Add(Me.GroupBox1)
        Me.Terminal.Controls.Add(Me.Bt_SendTerm)
        Me.Terminal.Location = New System.Drawing.Point(4, 32)
        Me.Terminal.Name = "Terminal"
        Me.Terminal.Padding = New System.Windows.Forms.Padding(3)
        Me.Terminal.Size = New System.Drawing.Size(758, 159)
        Me.Terminal.TabIndex = 5
        Me.Terminal.Text = "Terminal"
        '
        'PanelTermSendEvery
        '
        Me.PanelTermSendEvery.Controls.Add(Me.OptionTermSendCycle)
        Me.PanelTermSendEvery.Controls.Add(Me.CycleTerm)
        Me.PanelTermSendEvery.Controls.Add(Me.Label72)
        Me.PanelTermSendEvery.Location = New System.Drawing.Point(624, 124)
        Me.PanelTermSendEvery.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelTermSendEvery.Name = "PanelTermSendEvery"
        Me.PanelTermSendEvery.Size = New System.Drawing.Size(134, 30)
        Me.PanelTermSendEvery.TabIndex = 1
        '
        'OptionTermSendCycle
        '
        Me.OptionTermSendCycle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionTermSendCycle.ForeColor = System.Drawing.Color.White
        Me.OptionTermSendCycle.Location = New System.Drawing.Point(3, 3)
        Me.OptionTermSendCycle.Name = "OptionTermSendCycle"
        Me.OptionTermSendCycle.Size = New System.Drawing.Size(56, 20)
        Me.OptionTermSendCycle.TabIndex = 2
        Me.OptionTermSendCycle.Text = "Every"
        Me.Tip.SetToolTip(Me.OptionTermSendCycle, "Cyclic send or refresh")
        Me.OptionTermSendCycle.UseVisualStyleBackColor = True
        '
        'CycleTerm
        '
        Me.CycleTerm.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CycleTerm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CycleTerm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CycleTerm.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.CycleTerm.Location = New System.Drawing.Point(64, 2)
        Me.CycleTerm.Margin = New System.Windows.Forms.Padding(2)
        Me.CycleTerm.Name = "CycleTerm"
        Me.CycleTerm.Size = New System.Drawing.Size(43, 21)
        Me.CycleTerm.TabIndex = 3
        Me.CycleTerm.Text = "1000"
        Me.CycleTerm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.White
        Me.Label72.Location = New System.Drawing.Point(109, 4)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(24, 15)
        Me.Label72.TabIndex = 4
        Me.Label72.Text = "ms"
        '
        'ClearListTerm
        '
        Me.ClearListTerm.AutoSize = True
        Me.ClearListTerm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ClearListTerm.Font = New System.Drawing.Font("Wingdings 2", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ClearListTerm.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ClearListTerm.Location = New System.Drawing.Point(616, 70)
        Me.ClearListTerm.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ClearListTerm.Name = "ClearListTerm"
        Me.ClearListTerm.Size = New System.Drawing.Size(29, 25)
        Me.ClearListTerm.TabIndex = 5
        Me.ClearListTerm.Text = "3"
        Me.Tip.SetToolTip(Me.ClearListTerm, "Clear request")
        '
        'GroupBoxBtTerm
        '
        Me.GroupBoxBtTerm.Controls.Add(Me.BtEsc)
        Me.GroupBoxBtTerm.Controls.Add(Me.BtTab)
        Me.GroupBoxBtTerm.Controls.Add(Me.BtAck)
        Me.GroupBoxBtTerm.Controls.Add(Me.BtEnq)
        Me.GroupBoxBtTerm.Controls.Add(Me.BtEot)
        Me.GroupBoxBtTerm.Controls.Add(Me.BtEtx)
        Me.GroupBoxBtTerm.Controls.Add(Me.BtStx)
        Me.GroupBoxBtTerm.Controls.Add(Me.BtLf)
        Me.GroupBoxBtTerm.Controls.Add(Me.BtCr)
        Me.GroupBoxBtTerm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxBtTerm.ForeColor = System.Drawing.Color.White
        Me.GroupBoxBtTerm.Location = New System.Drawing.Point(152, 4)
        Me.GroupBoxBtTerm.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBoxBtTerm.Name = "GroupBoxBtTerm"
        Me.GroupBoxBtTerm.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBoxBtTerm.Size = New System.Drawing.Size(404, 50)
        Me.GroupBoxBtTerm.TabIndex = 6
        Me.GroupBoxBtTerm.TabStop = False
        Me.GroupBoxBtTerm.Text = "Control characters"
        '
        'BtEsc
        '
        Me.BtEsc.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtEsc.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.BtEsc.Location = New System.Drawing.Point(358, 18)
        Me.BtEsc.Name = "BtEsc"
        Me.BtEsc.Size = New System.Drawing.Size(42, 23)
        Me.BtEsc.TabIndex = 9
        Me.BtEsc.Tag = "27"
        Me.BtEsc.Text = "ESC"
        Me.BtEsc.UseVisualStyleBackColor = True
        '
        'BtTab
        '
        Me.BtTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTab.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.BtTab.Location = New System.Drawing.Point(314, 18)
        Me.BtTab.Name = "BtTab"
        Me.BtTab.Size = New System.Drawing.Size(42, 23)
        Me.BtTab.TabIndex = 8
        Me.BtTab.Tag = "9"
        Me.BtTab.Text = "TAB"
        Me.BtTab.UseVisualStyleBackColor = True
        '
        'BtAck
        '
        Me.BtAck.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtAck.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.BtAck.Location = New System.Drawing.Point(270, 18)
        Me.BtAck.Name = "BtAck"
        Me.BtAck.Size = New System.Drawing.Size(42, 23)
        Me.BtAck.TabIndex = 7
        Me.BtAck.Tag = "6"
        Me.BtAck.Text = "ACK"
        Me.BtAck.UseVisualStyleBackColor = True
        '
        'BtEnq
        '
        Me.BtEnq.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtEnq.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.BtEnq.Location = New System.Drawing.Point(226, 18)
        Me.BtEnq.Name = "BtEnq"
        Me.BtEnq.Size = New System.Drawing.Size(42, 23)
        Me.BtEnq.TabIndex = 6
        Me.BtEnq.Tag = "5"
        Me.BtEnq.Text = "ENQ"
        Me.BtEnq.UseVisualStyleBackColor = True
        '
        'BtEot
        '
        Me.BtEot.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtEot.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.BtEot.Location = New System.Drawing.Point(182, 18)
        Me.BtEot.Name = "BtEot"
        Me.BtEot.Size = New System.Drawing.Size(42, 23)
        Me.BtEot.TabIndex = 5
        Me.BtEot.Tag = "4"
        Me.BtEot.Text = "EOT"
        Me.BtEot.UseVisualStyleBackColor = True
        '
        'BtEtx
        '
        Me.BtEtx.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtEtx.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.BtEtx.Location = New System.Drawing.Point(138, 18)
        Me.BtEtx.Name = "BtEtx"
        Me.BtEtx.Size = New System.Drawing.Size(42, 23)
        Me.BtEtx.TabIndex = 4
        Me.BtEtx.Tag = "3"
        Me.BtEtx.Text = "ETX"
        Me.BtEtx.UseVisualStyleBackColor = True
        '
        'BtStx
        '
        Me.BtStx.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtStx.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.BtStx.Location = New System.Drawing.Point(94, 18)
        Me.BtStx.Name = "BtStx"
        Me.BtStx.Size = New System.Drawing.Size(42, 23)
        Me.BtStx.TabIndex = 3
        Me.BtStx.Tag = "2"
        Me.BtStx.Text = "STX"
        Me.BtStx.UseVisualStyleBackColor = True
        '
        'BtLf
        '
        Me.BtLf.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtLf.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.BtLf.Location = New System.Drawing.Point(50, 18)
        Me.BtLf.Name = "BtLf"
        Me.BtLf.Size = New System.Drawing.Size(42, 23)
        Me.BtLf.TabIndex = 2
        Me.BtLf.Tag = "10"
        Me.BtLf.Text = "LF"
        Me.BtLf.UseVisualStyleBackColor = True
        '
        'BtCr
        '
        Me.BtCr.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtCr.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.BtCr.Location = New System.Drawing.Point(6, 18)
        Me.BtCr.Name = "BtCr"
        Me.BtCr.Size = New System.Drawing.Size(42, 23)
        Me.BtCr.TabIndex = 1
        Me.BtCr.Tag = "13"
        Me.BtCr.Text = "CR"
        Me.BtCr.UseVisualStyleBackColor = True
        '
        'LabAscBin
        '
        Me.LabAscBin.AutoSize = True
        Me.LabAscBin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAscBin.ForeColor = System.Drawing.Color.White
        Me.LabAscBin.Location = New System.Drawing.Point(14, 14)
        Me.LabAscBin.Name = "LabAscBin"
        Me.LabAscBin.Size = New System.Drawing.Size(92, 15)
        Me.LabAscBin.TabIndex = 7
        Me.LabAscBin.Text = "Request format"
        '
        'SelectionTermBin
        '
        Me.SelectionTermBin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectionTermBin.ForeColor = System.Drawing.Color.White
        Me.SelectionTermBin.Location = New System.Drawing.Point(76, 36)
        Me.SelectionTermBin.Name = "SelectionTermBin"
        Me.SelectionTermBin.Size = New System.Drawing.Size(55, 20)
        Me.SelectionTermBin.TabIndex = 8
        Me.SelectionTermBin.Text = "Hex"
        Me.SelectionTermBin.UseVisualStyleBackColor = True
        '
        'SelectionTermAscii
        '
        Me.SelectionTermAscii.Checked = True
        Me.SelectionTermAscii.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectionTermAscii.ForeColor = System.Drawing.Color.White
        Me.SelectionTermAscii.Location = New System.Drawing.Point(14, 36)
        Me.SelectionTermAscii.Name = "SelectionTermAscii"
        Me.SelectionTermAscii.Size = New System.Drawing.Size(55, 20)
        Me.SelectionTermAscii.TabIndex = 9
        Me.SelectionTermAscii.TabStop = True
        Me.SelectionTermAscii.Text = "Ascii"
        Me.SelectionTermAscii.UseVisualStyleBackColor = True
        '
        'LabTerm
        '
        Me.LabTerm.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTerm.ForeColor = System.Drawing.Color.Silver
        Me.LabTerm.Location = New System.Drawing.Point(8, 100)
        Me.LabTerm.Name = "LabTerm"
        Me.LabTerm.Size = New System.Drawing.Size(556, 50)
        Me.LabTerm.TabIndex = 10
        '
        'ListTerm
        '
        Me.ListTerm.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ListTerm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ListTerm.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListTerm.ForeColor = System.Drawing.Color.White
        Me.ListTerm.FormattingEnabled = True
        Me.ListTerm.ItemHeight = 16
        Me.ListTerm.Location = New System.Drawing.Point(8, 72)
        Me.ListTerm.Name = "ListTerm"
        Me.ListTerm.Size = New System.Drawing.Size(556, 24)
        Me.ListTerm.TabIndex = 11
        '
        'OptionAutoReply
        '
        Me.OptionAutoReply.Enabled = False
        Me.OptionAutoReply.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionAutoReply.ForeColor = System.Drawing.Color.White
        Me.OptionAutoReply.Location = New System.Drawing.Point(628, 100)
        Me.OptionAutoReply.Name = "OptionAutoReply"
        Me.OptionAutoReply.Size = New System.Drawing.Size(110, 20)
        Me.OptionAutoReply.TabIndex = 12
        Me.OptionAutoReply.Text = "Auto reply"
        Me.OptionAutoReply.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(6, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(140, 62)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'Bt_SendTerm
        '
        Me.Bt_SendTerm.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_SendTerm.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Bt_SendTerm.Location = New System.Drawing.Point(646, 4)
        Me.Bt_SendTerm.Name = "Bt_SendTerm"
        Me.Bt_SendTerm.Size = New System.Drawing.Size(82, 60)
        Me.Bt_SendTerm.TabIndex = 14
        Me.Bt_SendTerm.Text = "Send"
        Me.Bt_SendTerm.UseVisualStyleBackColor = True
        '
        'Booster
        '
        Me.Booster.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Booster.Controls.Add(Me.Label60)
        Me.Booster.Controls.Add(Me.Label59)
        Me.Booster.Controls.Add(Me.ListBooster)
        Me.Booster.Controls.Add(Me.LabConvert)
        Me.Booster.Controls.Add(Me.BoostRepAscii)
        Me.Booster.Controls.Add(Me.BoostAscii)
        Me.Booster.Controls.Add(Me.CptBoostResp)
        Me.Booster.Controls.Add(Me.CptBoostReq)
        Me.Booster.Controls.Add(Me.BtBoost)
        Me.Booster.Controls.Add(Me.RepBooster)
        Me.Booster.Controls.Add(Me.Label41)
        Me.Booster.Controls.Add(Me.Label40)
        Me.Booster.Controls.Add(Me.BtTeach)
        Me.Booster.Location = New System.Drawing.Point(4, 32)
        Me.Booster.Name = "Booster"
        Me.Booster.Padding = New System.Windows.Forms.Padding(3)
        Me.Booster.Size = New System.Drawing.Size(758, 159)
        Me.Booster.TabIndex = 7
        Me.Booster.Text = "Booster"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.White
        Me.Label60.Location = New System.Drawing.Point(200, 139)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(70, 15)
        Me.Label60.TabIndex = 10
        Me.Label60.Text = "Responses:"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.White
        Me.Label59.Location = New System.Drawing.Point(24, 139)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(62, 15)
        Me.Label59.TabIndex = 11
        Me.Label59.Text = "Requests:"
        '
        'ListBooster
        '
        Me.ListBooster.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ListBooster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ListBooster.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBooster.ForeColor = System.Drawing.Color.White
        Me.ListBooster.FormattingEnabled = True
        Me.ListBooster.ItemHeight = 16
        Me.ListBooster.Location = New System.Drawing.Point(24, 28)
        Me.ListBooster.Name = "ListBooster"
        Me.ListBooster.Size = New System.Drawing.Size(636, 24)
        Me.ListBooster.TabIndex = 12
        '
        'LabConvert
        '
        Me.LabConvert.AutoSize = True
        Me.LabConvert.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabConvert.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabConvert.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabConvert.Location = New System.Drawing.Point(100, 11)
        Me.LabConvert.Name = "LabConvert"
        Me.LabConvert.Size = New System.Drawing.Size(46, 13)
        Me.LabConvert.TabIndex = 13
        Me.LabConvert.Text = "Asc>Hex"
        Me.Tip.SetToolTip(Me.LabConvert, "Convert the ASCII text of the request to hex")
        '
        'BoostRepAscii
        '
        Me.BoostRepAscii.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoostRepAscii.ForeColor = System.Drawing.Color.Silver
        Me.BoostRepAscii.Location = New System.Drawing.Point(24, 119)
        Me.BoostRepAscii.Name = "BoostRepAscii"
        Me.BoostRepAscii.Size = New System.Drawing.Size(636, 17)
        Me.BoostRepAscii.TabIndex = 14
        '
        'BoostAscii
        '
        Me.BoostAscii.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoostAscii.ForeColor = System.Drawing.Color.Silver
        Me.BoostAscii.Location = New System.Drawing.Point(24, 53)
        Me.BoostAscii.Name = "BoostAscii"
        Me.BoostAscii.Size = New System.Drawing.Size(636, 17)
        Me.BoostAscii.TabIndex = 15
        '
        'CptBoostResp
        '
        Me.CptBoostResp.AutoSize = True
        Me.CptBoostResp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CptBoostResp.ForeColor = System.Drawing.Color.White
        Me.CptBoostResp.Location = New System.Drawing.Point(275, 139)
        Me.CptBoostResp.Name = "CptBoostResp"
        Me.CptBoostResp.Size = New System.Drawing.Size(14, 15)
        Me.CptBoostResp.TabIndex = 16
        Me.CptBoostResp.Text = "0"
        '
        'CptBoostReq
        '
        Me.CptBoostReq.AutoSize = True
        Me.CptBoostReq.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CptBoostReq.ForeColor = System.Drawing.Color.White
        Me.CptBoostReq.Location = New System.Drawing.Point(90, 139)
        Me.CptBoostReq.Name = "CptBoostReq"
        Me.CptBoostReq.Size = New System.Drawing.Size(14, 15)
        Me.CptBoostReq.TabIndex = 17
        Me.CptBoostReq.Text = "0"
        '
        'BtBoost
        '
        Me.BtBoost.Appearance = System.Windows.Forms.Appearance.Button
        Me.BtBoost.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtBoost.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.BtBoost.Location = New System.Drawing.Point(664, 75)
        Me.BtBoost.Margin = New System.Windows.Forms.Padding(2)
        Me.BtBoost.Name = "BtBoost"
        Me.BtBoost.Size = New System.Drawing.Size(69, 41)
        Me.BtBoost.TabIndex = 18
        Me.BtBoost.Text = "Boost"
        Me.BtBoost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Tip.SetToolTip(Me.BtBoost, "Resend the request as replies arrive and compare them with the taught response")
        Me.BtBoost.UseVisualStyleBackColor = True
        '
        'RepBooster
        '
        Me.RepBooster.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RepBooster.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RepBooster.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepBooster.ForeColor = System.Drawing.Color.White
        Me.RepBooster.Location = New System.Drawing.Point(24, 94)
        Me.RepBooster.Name = "RepBooster"
    End Sub

End Class
