Partial Class Form1
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le concepteur Windows Form
    'Elle peut être modifiée à l'aide du concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.PaneauTCP.Controls.Add(Me.SelectionServer)
        Me.PaneauTCP.Controls.Add(Me.SelectionClient)
        Me.PaneauTCP.Location = New System.Drawing.Point(129, 10)
        Me.PaneauTCP.Margin = New System.Windows.Forms.Padding(2)
        Me.PaneauTCP.Name = "PaneauTCP"
        Me.PaneauTCP.Size = New System.Drawing.Size(78, 48)
        Me.PaneauTCP.TabIndex = 20
        '
        'SelectionServer
        '
        Me.SelectionServer.AutoSize = True
        Me.SelectionServer.CausesValidation = False
        Me.SelectionServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectionServer.ForeColor = System.Drawing.Color.White
        Me.SelectionServer.Location = New System.Drawing.Point(12, 27)
        Me.SelectionServer.Name = "SelectionServer"
        Me.SelectionServer.Size = New System.Drawing.Size(65, 20)
        Me.SelectionServer.TabIndex = 17
        Me.SelectionServer.Text = "Server"
        Me.SelectionServer.UseVisualStyleBackColor = True
        '
        'SelectionClient
        '
        Me.SelectionClient.AutoSize = True
        Me.SelectionClient.CausesValidation = False
        Me.SelectionClient.Checked = True
        Me.SelectionClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectionClient.ForeColor = System.Drawing.Color.White
        Me.SelectionClient.Location = New System.Drawing.Point(12, 9)
        Me.SelectionClient.Name = "SelectionClient"
        Me.SelectionClient.Size = New System.Drawing.Size(58, 20)
        Me.SelectionClient.TabIndex = 16
        Me.SelectionClient.TabStop = True
        Me.SelectionClient.Text = "Client"
        Me.SelectionClient.UseVisualStyleBackColor = True
        '
        'SelectionTCP
        '
        Me.SelectionTCP.AutoSize = True
        Me.SelectionTCP.Enabled = False
        Me.SelectionTCP.Location = New System.Drawing.Point(77, 26)
        Me.SelectionTCP.Margin = New System.Windows.Forms.Padding(2)
        Me.SelectionTCP.Name = "SelectionTCP"
        Me.SelectionTCP.Size = New System.Drawing.Size(46, 17)
        Me.SelectionTCP.TabIndex = 19
        Me.SelectionTCP.Text = "TCP"
        Me.SelectionTCP.UseVisualStyleBackColor = True
        '
        'SelectionUDP
        '
        Me.SelectionUDP.AutoSize = True
        Me.SelectionUDP.Checked = True
        Me.SelectionUDP.Enabled = False
        Me.SelectionUDP.Location = New System.Drawing.Point(18, 25)
        Me.SelectionUDP.Margin = New System.Windows.Forms.Padding(2)
        Me.SelectionUDP.Name = "SelectionUDP"
        Me.SelectionUDP.Size = New System.Drawing.Size(48, 17)
        Me.SelectionUDP.TabIndex = 18
        Me.SelectionUDP.TabStop = True
        Me.SelectionUDP.Text = "UDP"
        Me.SelectionUDP.UseVisualStyleBackColor = True
        '
        'BoxReport
        '
        Me.BoxReport.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BoxReport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoxReport.ForeColor = System.Drawing.Color.Silver
        Me.BoxReport.Location = New System.Drawing.Point(8, 319)
        Me.BoxReport.Multiline = True
        Me.BoxReport.Name = "BoxReport"
        Me.BoxReport.ReadOnly = True
        Me.BoxReport.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.BoxReport.Size = New System.Drawing.Size(214, 226)
        Me.BoxReport.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(8, 300)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Connection Report"
        '
        'OptionTimeStamp
        '
        Me.OptionTimeStamp.AutoSize = True
        Me.OptionTimeStamp.ForeColor = System.Drawing.Color.White
        Me.OptionTimeStamp.Location = New System.Drawing.Point(89, 4)
        Me.OptionTimeStamp.Name = "OptionTimeStamp"
        Me.OptionTimeStamp.Size = New System.Drawing.Size(79, 17)
        Me.OptionTimeStamp.TabIndex = 6
        Me.OptionTimeStamp.Text = "TimeStamp"
        Me.Tip.SetToolTip(Me.OptionTimeStamp, "Add timestamp")
        Me.OptionTimeStamp.UseVisualStyleBackColor = True
        Me.OptionTimeStamp.Visible = False
        '
        'BtStart
        '
        Me.BtStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtStart.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.BtStart.Location = New System.Drawing.Point(3, 3)
        Me.BtStart.Name = "BtStart"
        Me.BtStart.Size = New System.Drawing.Size(110, 50)
        Me.BtStart.TabIndex = 12
        Me.BtStart.Text = "Start"
        Me.BtStart.UseVisualStyleBackColor = False
        '
        'TimStatus
        '
        Me.TimStatus.Interval = 2000
        '
        'PanelStart
        '
        Me.PanelStart.BackColor = System.Drawing.Color.Transparent
        Me.PanelStart.Controls.Add(Me.BtStart)
        Me.PanelStart.Location = New System.Drawing.Point(836, 600)
        Me.PanelStart.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelStart.Name = "PanelStart"
        Me.PanelStart.Size = New System.Drawing.Size(116, 57)
        Me.PanelStart.TabIndex = 14
        Me.PanelStart.Visible = False
        '
        'TimeOut
        '
        Me.TimeOut.Interval = 1000
        '
        'GroupMdbSlave
        '
        Me.GroupMdbSlave.Controls.Add(Me.LabStopMonitor)
        Me.GroupMdbSlave.Controls.Add(Me.DgReg)
        Me.GroupMdbSlave.Controls.Add(Me.GroupModbus)
        Me.GroupMdbSlave.Controls.Add(Me.DgCoil)
        Me.GroupMdbSlave.ForeColor = System.Drawing.Color.White
        Me.GroupMdbSlave.Location = New System.Drawing.Point(8, 419)
        Me.GroupMdbSlave.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupMdbSlave.Name = "GroupMdbSlave"
        Me.GroupMdbSlave.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupMdbSlave.Size = New System.Drawing.Size(771, 244)
        Me.GroupMdbSlave.TabIndex = 15
        Me.GroupMdbSlave.TabStop = False
        Me.GroupMdbSlave.Text = "Server"
        Me.GroupMdbSlave.Visible = False
        '
        'LabStopMonitor
        '
        Me.LabStopMonitor.AutoSize = True
        Me.LabStopMonitor.ForeColor = System.Drawing.Color.Red
        Me.LabStopMonitor.Location = New System.Drawing.Point(60, 0)
        Me.LabStopMonitor.Name = "LabStopMonitor"
        Me.LabStopMonitor.Size = New System.Drawing.Size(240, 13)
        Me.LabStopMonitor.TabIndex = 17
        Me.LabStopMonitor.Text = "Stop Monitoring before changing Reg/Coil values"
        Me.LabStopMonitor.Visible = False
        '
        'OptionAscii
        '
        Me.OptionAscii.AutoSize = True
        Me.OptionAscii.ForeColor = System.Drawing.Color.White
        Me.OptionAscii.Location = New System.Drawing.Point(182, 3)
        Me.OptionAscii.Margin = New System.Windows.Forms.Padding(2)
        Me.OptionAscii.Name = "OptionAscii"
        Me.OptionAscii.Size = New System.Drawing.Size(48, 17)
        Me.OptionAscii.TabIndex = 16
        Me.OptionAscii.Text = "Ascii"
        Me.Tip.SetToolTip(Me.OptionAscii, "Add corresponding ASCII character")
        Me.OptionAscii.UseVisualStyleBackColor = True
        Me.OptionAscii.Visible = False
        '
        'AfficheCrLf
        '
        Me.AfficheCrLf.AutoSize = True
        Me.AfficheCrLf.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.AfficheCrLf.Checked = True
        Me.AfficheCrLf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AfficheCrLf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AfficheCrLf.ForeColor = System.Drawing.Color.White
        Me.AfficheCrLf.Location = New System.Drawing.Point(227, 3)
        Me.AfficheCrLf.Margin = New System.Windows.Forms.Padding(2)
        Me.AfficheCrLf.Name = "AfficheCrLf"
        Me.AfficheCrLf.Size = New System.Drawing.Size(51, 19)
        Me.AfficheCrLf.TabIndex = 14
        Me.AfficheCrLf.Text = "Cr Lf"
        Me.Tip.SetToolTip(Me.AfficheCrLf, "Display Carriage Return and line feed characters")
        Me.AfficheCrLf.UseVisualStyleBackColor = False
        Me.AfficheCrLf.Visible = False
        '
        'OptionEcho
        '
        Me.OptionEcho.AutoSize = True
        Me.OptionEcho.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.OptionEcho.Checked = True
        Me.OptionEcho.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionEcho.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionEcho.ForeColor = System.Drawing.Color.White
        Me.OptionEcho.Location = New System.Drawing.Point(286, 3)
        Me.OptionEcho.Margin = New System.Windows.Forms.Padding(2)
        Me.OptionEcho.Name = "OptionEcho"
        Me.OptionEcho.Size = New System.Drawing.Size(54, 19)
        Me.OptionEcho.TabIndex = 22
        Me.OptionEcho.Text = "Echo"
        Me.Tip.SetToolTip(Me.OptionEcho, "Display an echo of the sent request")
        Me.OptionEcho.UseVisualStyleBackColor = False
        Me.OptionEcho.Visible = False
        '
        'OptionBin
        '
        Me.OptionBin.AutoSize = True
        Me.OptionBin.ForeColor = System.Drawing.Color.White
        Me.OptionBin.Location = New System.Drawing.Point(169, 4)
        Me.OptionBin.Margin = New System.Windows.Forms.Padding(2)
        Me.OptionBin.Name = "OptionBin"
        Me.OptionBin.Size = New System.Drawing.Size(45, 17)
        Me.OptionBin.TabIndex = 23
        Me.OptionBin.Text = "Hex"
        Me.Tip.SetToolTip(Me.OptionBin, "Display binary code or ASCII character")
        Me.OptionBin.UseVisualStyleBackColor = True
        Me.OptionBin.Visible = False
        '
        'OptionAllCIP
        '
        Me.OptionAllCIP.AutoSize = True
        Me.OptionAllCIP.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.OptionAllCIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionAllCIP.ForeColor = System.Drawing.Color.White
        Me.OptionAllCIP.Location = New System.Drawing.Point(344, 3)
        Me.OptionAllCIP.Margin = New System.Windows.Forms.Padding(2)
        Me.OptionAllCIP.Name = "OptionAllCIP"
        Me.OptionAllCIP.Size = New System.Drawing.Size(173, 19)
        Me.OptionAllCIP.TabIndex = 25
        Me.OptionAllCIP.Text = "Display all CIP transactions"
        Me.Tip.SetToolTip(Me.OptionAllCIP, "Display Session and version request to connect first")
        Me.OptionAllCIP.UseVisualStyleBackColor = False
        Me.OptionAllCIP.Visible = False
        '
        'ClearEditor
        '
        Me.ClearEditor.AutoSize = True
        Me.ClearEditor.Font = New System.Drawing.Font("Wingdings 2", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ClearEditor.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ClearEditor.Location = New System.Drawing.Point(749, 215)
        Me.ClearEditor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ClearEditor.Name = "ClearEditor"
        Me.ClearEditor.Size = New System.Drawing.Size(29, 25)
        Me.ClearEditor.TabIndex = 20
        Me.ClearEditor.Text = "3"
        Me.Tip.SetToolTip(Me.ClearEditor, "Clear editor")
        '
        'LabNewVersion
        '
        Me.LabNewVersion.AutoSize = True
        Me.LabNewVersion.Cursor = System.Windows.Forms.Cursors.Help
        Me.LabNewVersion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabNewVersion.Font = New System.Drawing.Font("Webdings", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabNewVersion.ForeColor = System.Drawing.Color.Yellow
        Me.LabNewVersion.Location = New System.Drawing.Point(963, 6)
        Me.LabNewVersion.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabNewVersion.Name = "LabNewVersion"
        Me.LabNewVersion.Size = New System.Drawing.Size(30, 24)
        Me.LabNewVersion.TabIndex = 24
        Me.LabNewVersion.Text = "ë"
        Me.Tip.SetToolTip(Me.LabNewVersion, "A new version is available, click here to download")
        Me.LabNewVersion.Visible = False
        '
        'OptionModbus
        '
        Me.OptionModbus.AutoSize = True
        Me.OptionModbus.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.OptionModbus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionModbus.ForeColor = System.Drawing.Color.White
        Me.OptionModbus.Location = New System.Drawing.Point(492, 3)
        Me.OptionModbus.Margin = New System.Windows.Forms.Padding(2)
        Me.OptionModbus.Name = "OptionModbus"
        Me.OptionModbus.Size = New System.Drawing.Size(161, 19)
        Me.OptionModbus.TabIndex = 26
        Me.OptionModbus.Text = "Display Coil/Reg monitor"
        Me.Tip.SetToolTip(Me.OptionModbus, "Display register or coil Datagrid")
        Me.OptionModbus.UseVisualStyleBackColor = False
        Me.OptionModbus.Visible = False
        '
        'LabHelp
        '
        Me.LabHelp.AutoSize = True
        Me.LabHelp.Cursor = System.Windows.Forms.Cursors.Help
        Me.LabHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabHelp.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabHelp.Location = New System.Drawing.Point(994, 4)
        Me.LabHelp.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabHelp.Name = "LabHelp"
        Me.LabHelp.Size = New System.Drawing.Size(20, 24)
        Me.LabHelp.TabIndex = 22
        Me.LabHelp.Text = "?"
        Me.Tip.SetToolTip(Me.LabHelp, "Help")
        '
        'Lab_Tutorial
        '
        Me.Lab_Tutorial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lab_Tutorial.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Tutorial.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Lab_Tutorial.Location = New System.Drawing.Point(1, 38)
        Me.Lab_Tutorial.Margin = New System.Windows.Forms.Padding(3)
        Me.Lab_Tutorial.Name = "Lab_Tutorial"
        Me.Lab_Tutorial.Size = New System.Drawing.Size(182, 28)
        Me.Lab_Tutorial.TabIndex = 3
        Me.Lab_Tutorial.Text = "  Tutorial"
        Me.Lab_Tutorial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tip.SetToolTip(Me.Lab_Tutorial, "Video on Youtube")
        '
        'Lab_About
        '
        Me.Lab_About.AutoSize = True
        Me.Lab_About.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_About.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.Lab_About.Location = New System.Drawing.Point(11, 68)
        Me.Lab_About.Name = "Lab_About"
        Me.Lab_About.Size = New System.Drawing.Size(107, 17)
        Me.Lab_About.TabIndex = 0
        Me.Lab_About.Text = "About Etherway"
        Me.Tip.SetToolTip(Me.Lab_About, "Version")
        '
        'TimRcv
        '
        Me.TimRcv.Interval = 10
        '
        'TimBooster
        '
        Me.TimBooster.Interval = 1000
        '
        'PanelEditeur
        '
        Me.PanelEditeur.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelEditeur.Controls.Add(Me.OptionModbus)
        Me.PanelEditeur.Controls.Add(Me.OptionAllCIP)
        Me.PanelEditeur.Controls.Add(Me.LabDisplay)
        Me.PanelEditeur.Controls.Add(Me.OptionBin)
        Me.PanelEditeur.Controls.Add(Me.OptionEcho)
        Me.PanelEditeur.Controls.Add(Me.OptionTimeStamp)
        Me.PanelEditeur.Controls.Add(Me.OptionAscii)
        Me.PanelEditeur.Controls.Add(Me.AfficheCrLf)
        Me.PanelEditeur.Location = New System.Drawing.Point(10, 214)
        Me.PanelEditeur.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelEditeur.Name = "PanelEditeur"
        Me.PanelEditeur.Size = New System.Drawing.Size(767, 24)
        Me.PanelEditeur.TabIndex = 21
        Me.PanelEditeur.Visible = False
        '
        'LabDisplay
        '
        Me.LabDisplay.AutoSize = True
        Me.LabDisplay.ForeColor = System.Drawing.Color.White
        Me.LabDisplay.Location = New System.Drawing.Point(6, 4)
        Me.LabDisplay.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabDisplay.Name = "LabDisplay"
        Me.LabDisplay.Size = New System.Drawing.Size(73, 13)
        Me.LabDisplay.TabIndex = 24
        Me.LabDisplay.Text = "Display option"
        '
        'BarOnLine
        '
        Me.BarOnLine.BackColor = System.Drawing.Color.Gold
        Me.BarOnLine.Location = New System.Drawing.Point(9, 240)
        Me.BarOnLine.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.BarOnLine.Name = "BarOnLine"
        Me.BarOnLine.Size = New System.Drawing.Size(765, 3)
        Me.BarOnLine.TabIndex = 23
        Me.BarOnLine.Visible = False
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "msi"
        '
        'TimCheckVersion
        '
        Me.TimCheckVersion.Enabled = True
        Me.TimCheckVersion.Interval = 5000
        '
        'TimCycleMdb
        '
        Me.TimCycleMdb.Interval = 2000
        '
        'TimMonitorMdb
        '
        Me.TimMonitorMdb.Interval = 2000
        '
        'LabQteSelect
        '
        Me.LabQteSelect.AutoEllipsis = True
        Me.LabQteSelect.AutoSize = True
        Me.LabQteSelect.BackColor = System.Drawing.SystemColors.Info
        Me.LabQteSelect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabQteSelect.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabQteSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabQteSelect.Location = New System.Drawing.Point(789, 11)
        Me.LabQteSelect.Name = "LabQteSelect"
        Me.LabQteSelect.Size = New System.Drawing.Size(56, 18)
        Me.LabQteSelect.TabIndex = 25
        Me.LabQteSelect.Text = "Quantity"
        Me.LabQteSelect.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabQteSelect.Visible = False
        '
        'MenuHelp
        '
        Me.MenuHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MenuHelp.Controls.Add(Me.Bt_CloseHelp)
        Me.MenuHelp.Controls.Add(Me.Lab_Tutorial)
        Me.MenuHelp.Controls.Add(Me.Lab_About)
        Me.MenuHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MenuHelp.Location = New System.Drawing.Point(784, 5)
        Me.MenuHelp.Name = "MenuHelp"
        Me.MenuHelp.Size = New System.Drawing.Size(185, 95)
        Me.MenuHelp.TabIndex = 26
        Me.MenuHelp.TabStop = False
        Me.MenuHelp.Visible = False
        '
        'Bt_CloseHelp
        '
        Me.Bt_CloseHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bt_CloseHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Bt_CloseHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_CloseHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bt_CloseHelp.Location = New System.Drawing.Point(0, 7)
        Me.Bt_CloseHelp.Margin = New System.Windows.Forms.Padding(0)
        Me.Bt_CloseHelp.Name = "Bt_CloseHelp"
        Me.Bt_CloseHelp.Size = New System.Drawing.Size(183, 32)
        Me.Bt_CloseHelp.TabIndex = 5
        Me.Bt_CloseHelp.Text = "X"
        Me.Bt_CloseHelp.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Bt_CloseHelp.UseVisualStyleBackColor = True
        '
        'TimCycleTerm
        '
        Me.TimCycleTerm.Interval = 2000
        '
        'TimCycleFINS
        '
        Me.TimCycleFINS.Interval = 2000
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1023, 675)
        Me.Controls.Add(Me.MenuHelp)
        Me.Controls.Add(Me.LabQteSelect)
        Me.Controls.Add(Me.LabNewVersion)
        Me.Controls.Add(Me.Editeur)
        Me.Controls.Add(Me.BarOnLine)
        Me.Controls.Add(Me.LabHelp)
        Me.Controls.Add(Me.PanelEditeur)
        Me.Controls.Add(Me.GroupMdbSlave)
        Me.Controls.Add(Me.ClearEditor)
        Me.Controls.Add(Me.PanelStart)
        Me.Controls.Add(Me.NodeTree)
        Me.Controls.Add(Me.ComBox)
        Me.Controls.Add(Me.TabC)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1034, 656)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EtherWay"
        Me.TabC.ResumeLayout(False)
        Me.Network.ResumeLayout(False)
        Me.Network.PerformLayout()
        Me.GroupBoxLastIP.ResumeLayout(False)
        Me.GroupBoxLastIP.PerformLayout()
        Me.GroupBoxScanOption.ResumeLayout(False)
        Me.GroupBoxSubNetwork.ResumeLayout(False)
        Me.GroupBoxSubNetwork.PerformLayout()
        Me.CipTab.ResumeLayout(False)
        Me.GroupCIP_CIA.ResumeLayout(False)
        Me.GroupCIP_CIA.PerformLayout()
        Me.GroupCIP_TagName.ResumeLayout(False)
        Me.GroupCIP_TagName.PerformLayout()
        Me.GroupCIP_CSD.ResumeLayout(False)
        Me.CIPCmd65.ResumeLayout(False)
        Me.CIPCmd65.PerformLayout()
        Me.CIPCmd2items.ResumeLayout(False)
        Me.CIPCmd2items.PerformLayout()
        Me.GroupCIP_Service.ResumeLayout(False)
        Me.GroupCIP_Service.PerformLayout()
        Me.GroupCIP_Header.ResumeLayout(False)
        Me.GroupCIP_Header.PerformLayout()
        Me.MsgService.ResumeLayout(False)
        Me.MsgService.PerformLayout()
        Me.GroupMS.ResumeLayout(False)
        Me.GroupMS.PerformLayout()
        Me.Group_MS.ResumeLayout(False)
        Me.Group_MS.PerformLayout()
        Me.FINS.ResumeLayout(False)
        Me.FINS.PerformLayout()
        Me.PanelFINSSendEvery.ResumeLayout(False)
        Me.PanelFINSSendEvery.PerformLayout()
        Me.FINSHeader.ResumeLayout(False)
        Me.FINSHeader.PerformLayout()
        Me.FINS_TCPHeader.ResumeLayout(False)
        Me.FINS_TCPHeader.PerformLayout()
        Me.Modbus.ResumeLayout(False)
        Me.Modbus.PerformLayout()
        Me.PanelSendEvery.ResumeLayout(False)
        Me.PanelSendEvery.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Terminal.ResumeLayout(False)
        Me.Terminal.PerformLayout()
        Me.PanelTermSendEvery.ResumeLayout(False)
        Me.PanelTermSendEvery.PerformLayout()
        Me.GroupBoxBtTerm.ResumeLayout(False)
        Me.Booster.ResumeLayout(False)
        Me.Booster.PerformLayout()
        Me.CMS.ResumeLayout(False)
        CType(Me.DgReg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupModbus.ResumeLayout(False)
        Me.GroupModbus.PerformLayout()
        Me.PanelCoil.ResumeLayout(False)
        Me.PanelCoil.PerformLayout()
        Me.PanelCheckMonitor.ResumeLayout(False)
        Me.PanelReg.ResumeLayout(False)
        Me.PanelReg.PerformLayout()
        CType(Me.DgCoil, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ComBox.ResumeLayout(False)
        Me.ComBox.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.BoxLocal.ResumeLayout(False)
        Me.BoxLocal.PerformLayout()
        Me.BoxRemote.ResumeLayout(False)
        Me.BoxRemote.PerformLayout()
        Me.BoxClientServer.ResumeLayout(False)
        Me.BoxClientServer.PerformLayout()
        Me.PaneauTCP.ResumeLayout(False)
        Me.PaneauTCP.PerformLayout()
        Me.PanelStart.ResumeLayout(False)
        Me.GroupMdbSlave.ResumeLayout(False)
        Me.GroupMdbSlave.PerformLayout()
        Me.PanelEditeur.ResumeLayout(False)
        Me.PanelEditeur.PerformLayout()
        Me.MenuHelp.ResumeLayout(False)
        Me.MenuHelp.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
