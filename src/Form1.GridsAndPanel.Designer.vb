Partial Public Class Form1

    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As DataGridViewCellStyle = New DataGridViewCellStyle()
        'RepBooster
        '
        Me.RepBooster.Size = New System.Drawing.Size(636, 23)
        Me.RepBooster.TabIndex = 9
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.Location = New System.Drawing.Point(24, 76)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(66, 15)
        Me.Label41.TabIndex = 8
        Me.Label41.Text = "Response:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.White
        Me.Label40.Location = New System.Drawing.Point(25, 10)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(56, 15)
        Me.Label40.TabIndex = 7
        Me.Label40.Text = "Request:"
        '
        'BtTeach
        '
        Me.BtTeach.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTeach.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.BtTeach.Location = New System.Drawing.Point(664, 20)
        Me.BtTeach.Margin = New System.Windows.Forms.Padding(2)
        Me.BtTeach.Name = "BtTeach"
        Me.BtTeach.Size = New System.Drawing.Size(69, 41)
        Me.BtTeach.TabIndex = 1
        Me.BtTeach.Text = "Teach"
        Me.Tip.SetToolTip(Me.BtTeach, "Send the request to teach the correct response")
        Me.BtTeach.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(100, 12)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(26, 17)
        Me.Label20.TabIndex = 69
        Me.Label20.Text = "ms"
        '
        'BoxTimeout
        '
        Me.BoxTimeout.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BoxTimeout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxTimeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoxTimeout.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.BoxTimeout.Location = New System.Drawing.Point(62, 11)
        Me.BoxTimeout.Margin = New System.Windows.Forms.Padding(2)
        Me.BoxTimeout.Name = "BoxTimeout"
        Me.BoxTimeout.Size = New System.Drawing.Size(34, 21)
        Me.BoxTimeout.TabIndex = 67
        Me.BoxTimeout.Text = "1000"
        Me.BoxTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NodeTree
        '
        Me.NodeTree.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.NodeTree.ContextMenuStrip = Me.CMS
        Me.NodeTree.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NodeTree.ForeColor = System.Drawing.Color.White
        Me.NodeTree.Location = New System.Drawing.Point(8, 246)
        Me.NodeTree.Margin = New System.Windows.Forms.Padding(2)
        Me.NodeTree.Name = "Trv"
        Me.NodeTree.Size = New System.Drawing.Size(255, 169)
        Me.NodeTree.TabIndex = 19
        '
        'CMS
        '
        Me.CMS.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CMS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_Item1})
        Me.CMS.Name = "CMS"
        Me.CMS.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.CMS.Size = New System.Drawing.Size(253, 26)
        Me.CMS.Text = "Open corresponding Tab"
        '
        'CMS_Item1
        '
        Me.CMS_Item1.Enabled = False
        Me.CMS_Item1.Name = "CMS_Item1"
        Me.CMS_Item1.Size = New System.Drawing.Size(252, 22)
        Me.CMS_Item1.Text = "Open corresponding Protocol Tab"
        '
        'DgReg
        '
        Me.DgReg.AllowUserToAddRows = False
        Me.DgReg.AllowUserToDeleteRows = False
        Me.DgReg.AllowUserToResizeColumns = False
        Me.DgReg.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DgReg.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DgReg.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgReg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DgReg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgReg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col0, Me.Col1, Me.Col2, Me.Col3, Me.Col4, Me.Col5, Me.Col6, Me.Col7, Me.Col8, Me.Col9})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgReg.DefaultCellStyle = DataGridViewCellStyle3
        Me.DgReg.EnableHeadersVisualStyles = False
        Me.DgReg.GridColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DgReg.Location = New System.Drawing.Point(11, 18)
        Me.DgReg.MultiSelect = False
        Me.DgReg.Name = "DgReg"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgReg.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DgReg.RowHeadersWidth = 80
        Me.DgReg.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Gray
        Me.DgReg.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DgReg.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DgReg.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DgReg.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgReg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgReg.Size = New System.Drawing.Size(577, 219)
        Me.DgReg.TabIndex = 9
        '
        'Col0
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.Silver
        Me.Col0.DefaultCellStyle = DataGridViewCellStyle6
        Me.Col0.HeaderText = "0"
        Me.Col0.MaxInputLength = 16
        Me.Col0.Name = "Col0"
        Me.Col0.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col0.Width = 70
        '
        'Col1
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.Silver
        Me.Col1.DefaultCellStyle = DataGridViewCellStyle7
        Me.Col1.HeaderText = "1"
        Me.Col1.MaxInputLength = 16
        Me.Col1.Name = "Col1"
        Me.Col1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col1.Width = 70
        '
        'Col2
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.Silver
        Me.Col2.DefaultCellStyle = DataGridViewCellStyle8
        Me.Col2.HeaderText = "2"
        Me.Col2.MaxInputLength = 16
        Me.Col2.Name = "Col2"
        Me.Col2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col2.Width = 70
        '
        'Col3
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.White
        Me.Col3.DefaultCellStyle = DataGridViewCellStyle9
        Me.Col3.HeaderText = "3"
        Me.Col3.MaxInputLength = 16
        Me.Col3.Name = "Col3"
        Me.Col3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col3.Width = 70
        '
        'Col4
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.Silver
        Me.Col4.DefaultCellStyle = DataGridViewCellStyle10
        Me.Col4.HeaderText = "4"
        Me.Col4.MaxInputLength = 16
        Me.Col4.Name = "Col4"
        Me.Col4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col4.Width = 70
        '
        'Col5
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.Silver
        Me.Col5.DefaultCellStyle = DataGridViewCellStyle11
        Me.Col5.HeaderText = "5"
        Me.Col5.MaxInputLength = 16
        Me.Col5.Name = "Col5"
        Me.Col5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col5.Width = 70
        '
        'Col6
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.Silver
        Me.Col6.DefaultCellStyle = DataGridViewCellStyle12
        Me.Col6.HeaderText = "6"
        Me.Col6.MaxInputLength = 16
        Me.Col6.Name = "Col6"
        Me.Col6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col6.Width = 70
        '
        'Col7
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.Silver
        Me.Col7.DefaultCellStyle = DataGridViewCellStyle13
        Me.Col7.HeaderText = "7"
        Me.Col7.MaxInputLength = 16
        Me.Col7.Name = "Col7"
        Me.Col7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col7.Width = 70
        '
        'Col8
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.Silver
        Me.Col8.DefaultCellStyle = DataGridViewCellStyle14
        Me.Col8.HeaderText = "8"
        Me.Col8.MaxInputLength = 16
        Me.Col8.Name = "Col8"
        Me.Col8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col8.Width = 70
        '
        'Col9
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.Silver
        Me.Col9.DefaultCellStyle = DataGridViewCellStyle15
        Me.Col9.HeaderText = "9"
        Me.Col9.MaxInputLength = 16
        Me.Col9.Name = "Col9"
        Me.Col9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col9.Width = 70
        '
        'GroupModbus
        '
        Me.GroupModbus.Controls.Add(Me.PanelCoil)
        Me.GroupModbus.Controls.Add(Me.LabelFunction)
        Me.GroupModbus.Controls.Add(Me.SelectionReal)
        Me.GroupModbus.Controls.Add(Me.SelectionDec)
        Me.GroupModbus.Controls.Add(Me.SelectionHexa)
        Me.GroupModbus.Controls.Add(Me.LabelUnitID)
        Me.GroupModbus.Controls.Add(Me.UnitID)
        Me.GroupModbus.Controls.Add(Me.Quantity)
        Me.GroupModbus.Controls.Add(Me.LabQty)
        Me.GroupModbus.Controls.Add(Me.PanelCheckMonitor)
        Me.GroupModbus.Controls.Add(Me.LabMonitor)
        Me.GroupModbus.Controls.Add(Me.BtFill)
        Me.GroupModbus.Controls.Add(Me.BtModCell)
        Me.GroupModbus.Controls.Add(Me.LabModCell)
        Me.GroupModbus.Controls.Add(Me.StartAddress)
        Me.GroupModbus.Controls.Add(Me.PanelReg)
        Me.GroupModbus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupModbus.ForeColor = System.Drawing.Color.White
        Me.GroupModbus.Location = New System.Drawing.Point(604, 12)
        Me.GroupModbus.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupModbus.Name = "GroupModbus"
        Me.GroupModbus.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupModbus.Size = New System.Drawing.Size(160, 228)
        Me.GroupModbus.TabIndex = 16
        Me.GroupModbus.TabStop = False
        '
        'PanelCoil
        '
        Me.PanelCoil.BackColor = System.Drawing.Color.Transparent
        Me.PanelCoil.Controls.Add(Me.CoilsInput)
        Me.PanelCoil.Controls.Add(Me.DiscreteInput)
        Me.PanelCoil.Location = New System.Drawing.Point(64, 90)
        Me.PanelCoil.Name = "PanelCoil"
        Me.PanelCoil.Size = New System.Drawing.Size(90, 25)
        Me.PanelCoil.TabIndex = 32
        Me.PanelCoil.Visible = False
        '
        'CoilsInput
        '
        Me.CoilsInput.AutoSize = True
        Me.CoilsInput.BackColor = System.Drawing.Color.Transparent
        Me.CoilsInput.Checked = True
        Me.CoilsInput.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CoilsInput.Location = New System.Drawing.Point(4, 4)
        Me.CoilsInput.Name = "CoilsInput"
        Me.CoilsInput.Size = New System.Drawing.Size(39, 19)
        Me.CoilsInput.TabIndex = 27
        Me.CoilsInput.TabStop = True
        Me.CoilsInput.Text = "01"
        Me.Tip.SetToolTip(Me.CoilsInput, "Coils")
        Me.CoilsInput.UseVisualStyleBackColor = False
        '
        'DiscreteInput
        '
        Me.DiscreteInput.AutoSize = True
        Me.DiscreteInput.BackColor = System.Drawing.Color.Transparent
        Me.DiscreteInput.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DiscreteInput.Location = New System.Drawing.Point(46, 4)
        Me.DiscreteInput.Name = "DiscreteInput"
        Me.DiscreteInput.Size = New System.Drawing.Size(39, 19)
        Me.DiscreteInput.TabIndex = 28
        Me.DiscreteInput.Text = "02"
        Me.Tip.SetToolTip(Me.DiscreteInput, "Discrete Inputs")
        Me.DiscreteInput.UseVisualStyleBackColor = False
        '
        'LabelFunction
        '
        Me.LabelFunction.AutoSize = True
        Me.LabelFunction.BackColor = System.Drawing.Color.Transparent
        Me.LabelFunction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFunction.ForeColor = System.Drawing.Color.White
        Me.LabelFunction.Location = New System.Drawing.Point(11, 97)
        Me.LabelFunction.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabelFunction.Name = "LabelFunction"
        Me.LabelFunction.Size = New System.Drawing.Size(48, 13)
        Me.LabelFunction.TabIndex = 26
        Me.LabelFunction.Tag = ""
        Me.LabelFunction.Text = "Function"
        Me.LabelFunction.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SelectionReal
        '
        Me.SelectionReal.BackColor = System.Drawing.Color.Transparent
        Me.SelectionReal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectionReal.Location = New System.Drawing.Point(95, 160)
        Me.SelectionReal.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.SelectionReal.Name = "SelectionReal"
        Me.SelectionReal.Size = New System.Drawing.Size(49, 19)
        Me.SelectionReal.TabIndex = 21
        Me.SelectionReal.Text = "Real"
        Me.SelectionReal.UseVisualStyleBackColor = False
        '
        'SelectionDec
        '
        Me.SelectionDec.BackColor = System.Drawing.Color.Transparent
        Me.SelectionDec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectionDec.Location = New System.Drawing.Point(53, 160)
        Me.SelectionDec.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.SelectionDec.Name = "SelectionDec"
        Me.SelectionDec.Size = New System.Drawing.Size(50, 19)
        Me.SelectionDec.TabIndex = 15
        Me.SelectionDec.Text = "Dec"
        Me.SelectionDec.UseVisualStyleBackColor = False
        '
        'SelectionHexa
        '
        Me.SelectionHexa.AutoSize = True
        Me.SelectionHexa.BackColor = System.Drawing.Color.Transparent
        Me.SelectionHexa.Checked = True
        Me.SelectionHexa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectionHexa.Location = New System.Drawing.Point(7, 160)
        Me.SelectionHexa.Margin = New System.Windows.Forms.Padding(2)
        Me.SelectionHexa.Name = "SelectionHexa"
        Me.SelectionHexa.Size = New System.Drawing.Size(44, 17)
        Me.SelectionHexa.TabIndex = 14
        Me.SelectionHexa.TabStop = True
        Me.SelectionHexa.Text = "Hex"
        Me.SelectionHexa.UseVisualStyleBackColor = False
        '
        'LabelUnitID
        '
        Me.LabelUnitID.AutoSize = True
        Me.LabelUnitID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUnitID.ForeColor = System.Drawing.Color.White
        Me.LabelUnitID.Location = New System.Drawing.Point(12, 73)
        Me.LabelUnitID.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabelUnitID.Name = "LabelUnitID"
        Me.LabelUnitID.Size = New System.Drawing.Size(40, 13)
        Me.LabelUnitID.TabIndex = 23
        Me.LabelUnitID.Text = "Unit ID"
        Me.LabelUnitID.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'UnitID
        '
        Me.UnitID.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.UnitID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UnitID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitID.ForeColor = System.Drawing.Color.White
        Me.UnitID.Location = New System.Drawing.Point(66, 69)
        Me.UnitID.Margin = New System.Windows.Forms.Padding(2)
        Me.UnitID.MaxLength = 2
        Me.UnitID.Name = "UnitID"
        Me.UnitID.Size = New System.Drawing.Size(33, 21)
        Me.UnitID.TabIndex = 22
        Me.UnitID.Text = "FF"
        Me.UnitID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Tip.SetToolTip(Me.UnitID, "According to Mobus implementation guide, 0xFF is recommended for the ""Unit Identi" &
        "fier"" as non-significant value " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Quantity
        '
        Me.Quantity.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Quantity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Quantity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Quantity.ForeColor = System.Drawing.Color.White
        Me.Quantity.Location = New System.Drawing.Point(64, 137)
        Me.Quantity.Margin = New System.Windows.Forms.Padding(2)
        Me.Quantity.MaxLength = 5
        Me.Quantity.Name = "Quantity"
        Me.Quantity.Size = New System.Drawing.Size(42, 21)
        Me.Quantity.TabIndex = 20
        Me.Quantity.Text = "0100"
        Me.Quantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Tip.SetToolTip(Me.Quantity, "Quantity of Reg/Coil to monitor (decimal)")
        '
        'LabQty
        '
        Me.LabQty.AutoSize = True
        Me.LabQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabQty.ForeColor = System.Drawing.Color.White
        Me.LabQty.Location = New System.Drawing.Point(13, 140)
        Me.LabQty.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabQty.Name = "LabQty"
        Me.LabQty.Size = New System.Drawing.Size(46, 13)
        Me.LabQty.TabIndex = 19
        Me.LabQty.Text = "Quantity"
        Me.LabQty.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PanelCheckMonitor
        '
        Me.PanelCheckMonitor.BackColor = System.Drawing.Color.Transparent
        Me.PanelCheckMonitor.Controls.Add(Me.CheckBoxMonitor)
        Me.PanelCheckMonitor.Location = New System.Drawing.Point(16, 193)
        Me.PanelCheckMonitor.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelCheckMonitor.Name = "PanelCheckMonitor"
        Me.PanelCheckMonitor.Size = New System.Drawing.Size(125, 32)
        Me.PanelCheckMonitor.TabIndex = 18
        Me.PanelCheckMonitor.Visible = False
        '
        'CheckBoxMonitor
        '
        Me.CheckBoxMonitor.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBoxMonitor.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CheckBoxMonitor.Location = New System.Drawing.Point(4, 1)
        Me.CheckBoxMonitor.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxMonitor.Name = "CheckBoxMonitor"
        Me.CheckBoxMonitor.Size = New System.Drawing.Size(119, 27)
        Me.CheckBoxMonitor.TabIndex = 16
        Me.CheckBoxMonitor.Text = "Start"
        Me.CheckBoxMonitor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxMonitor.UseVisualStyleBackColor = False
        Me.CheckBoxMonitor.Visible = False
        '
        'LabMonitor
        '
        Me.LabMonitor.AutoSize = True
        Me.LabMonitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMonitor.ForeColor = System.Drawing.Color.White
        Me.LabMonitor.Location = New System.Drawing.Point(57, 178)
        Me.LabMonitor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabMonitor.Name = "LabMonitor"
        Me.LabMonitor.Size = New System.Drawing.Size(49, 15)
        Me.LabMonitor.TabIndex = 17
        Me.LabMonitor.Text = "Monitor"
        Me.LabMonitor.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BtFill
        '
        Me.BtFill.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtFill.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.BtFill.Location = New System.Drawing.Point(29, 11)
        Me.BtFill.Margin = New System.Windows.Forms.Padding(2)
        Me.BtFill.Name = "BtFill"
        Me.BtFill.Size = New System.Drawing.Size(102, 27)
        Me.BtFill.TabIndex = 10
        Me.BtFill.Text = "Fill Registers"
        Me.BtFill.UseVisualStyleBackColor = True
        '
        'BtModCell
        '
        Me.BtModCell.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtModCell.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.BtModCell.Location = New System.Drawing.Point(29, 40)
        Me.BtModCell.Margin = New System.Windows.Forms.Padding(2)
        Me.BtModCell.Name = "BtModCell"
        Me.BtModCell.Size = New System.Drawing.Size(102, 28)
        Me.BtModCell.TabIndex = 11
        Me.BtModCell.Text = "Register / Coil"
        Me.Tip.SetToolTip(Me.BtModCell, "Switch display between Coils & Registers")
        Me.BtModCell.UseVisualStyleBackColor = True
        '
        'LabModCell
        '
        Me.LabModCell.AutoSize = True
        Me.LabModCell.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabModCell.ForeColor = System.Drawing.Color.White
        Me.LabModCell.Location = New System.Drawing.Point(11, 120)
        Me.LabModCell.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabModCell.Name = "LabModCell"
        Me.LabModCell.Size = New System.Drawing.Size(53, 13)
        Me.LabModCell.TabIndex = 13
        Me.LabModCell.Text = "Start addr"
        Me.LabModCell.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'StartAddress
        '
        Me.StartAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StartAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StartAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartAddress.ForeColor = System.Drawing.Color.White
        Me.StartAddress.Location = New System.Drawing.Point(64, 117)
        Me.StartAddress.Margin = New System.Windows.Forms.Padding(2)
        Me.StartAddress.MaxLength = 5
        Me.StartAddress.Name = "StartAddress"
        Me.StartAddress.Size = New System.Drawing.Size(42, 21)
        Me.StartAddress.TabIndex = 12
        Me.StartAddress.Text = "00000"
        Me.StartAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Tip.SetToolTip(Me.StartAddress, "1rst address of the partial area displayed (decimal)")
        '
        'PanelReg
        '
        Me.PanelReg.Controls.Add(Me.HoldingReg)
        Me.PanelReg.Controls.Add(Me.InputReg)
        Me.PanelReg.Location = New System.Drawing.Point(64, 90)
        Me.PanelReg.Name = "PanelReg"
        Me.PanelReg.Size = New System.Drawing.Size(90, 25)
        Me.PanelReg.TabIndex = 31
        '
        'HoldingReg
        '
        Me.HoldingReg.AutoSize = True
        Me.HoldingReg.BackColor = System.Drawing.Color.Transparent
        Me.HoldingReg.Checked = True
        Me.HoldingReg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HoldingReg.Location = New System.Drawing.Point(4, 4)
        Me.HoldingReg.Name = "HoldingReg"
        Me.HoldingReg.Size = New System.Drawing.Size(39, 19)
        Me.HoldingReg.TabIndex = 24
        Me.HoldingReg.TabStop = True
        Me.HoldingReg.Text = "03"
        Me.Tip.SetToolTip(Me.HoldingReg, " Holding Registers")
        Me.HoldingReg.UseVisualStyleBackColor = False
        '
        'InputReg
        '
        Me.InputReg.AutoSize = True
        Me.InputReg.BackColor = System.Drawing.Color.Transparent
        Me.InputReg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.InputReg.Location = New System.Drawing.Point(46, 4)
        Me.InputReg.Name = "InputReg"
        Me.InputReg.Size = New System.Drawing.Size(39, 19)
        Me.InputReg.TabIndex = 25
        Me.InputReg.Text = "04"
        Me.Tip.SetToolTip(Me.InputReg, "Input Registers (Cobot TM)")
        Me.InputReg.UseVisualStyleBackColor = False
        '
        'DgCoil
        '
        Me.DgCoil.AllowUserToAddRows = False
        Me.DgCoil.AllowUserToDeleteRows = False
        Me.DgCoil.AllowUserToResizeColumns = False
        Me.DgCoil.AllowUserToResizeRows = False
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DgCoil.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        Me.DgCoil.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgCoil.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.DgCoil.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgCoil.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col15, Me.Col14, Me.Col13, Me.Col12, Me.Col11, Me.Col10, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn1, Me.Col16})
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgCoil.DefaultCellStyle = DataGridViewCellStyle18
        Me.DgCoil.EnableHeadersVisualStyles = False
        Me.DgCoil.GridColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DgCoil.Location = New System.Drawing.Point(11, 18)
        Me.DgCoil.MultiSelect = False
        Me.DgCoil.Name = "DgCoil"
        Me.DgCoil.ReadOnly = True
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgCoil.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.DgCoil.RowHeadersWidth = 100
        Me.DgCoil.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.Gray
        Me.DgCoil.RowsDefaultCellStyle = DataGridViewCellStyle20
        Me.DgCoil.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DgCoil.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DgCoil.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgCoil.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgCoil.Size = New System.Drawing.Size(588, 220)
        Me.DgCoil.TabIndex = 14
        Me.DgCoil.Visible = False
        '
        'Col15
        '
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Col15.DefaultCellStyle = DataGridViewCellStyle21
        Me.Col15.HeaderText = "15"
        Me.Col15.Name = "Col15"
        Me.Col15.ReadOnly = True
        Me.Col15.Width = 40
        '
        'Col14
        '
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Col14.DefaultCellStyle = DataGridViewCellStyle22
        Me.Col14.HeaderText = "14"
        Me.Col14.Name = "Col14"
        Me.Col14.ReadOnly = True
        Me.Col14.Width = 40
        '
        'Col13
        '
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Col13.DefaultCellStyle = DataGridViewCellStyle23
        Me.Col13.HeaderText = "13"
        Me.Col13.Name = "Col13"
        Me.Col13.ReadOnly = True
        Me.Col13.Width = 40
        '
        'Col12
        '
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Col12.DefaultCellStyle = DataGridViewCellStyle24
        Me.Col12.HeaderText = "12"
        Me.Col12.Name = "Col12"
        Me.Col12.ReadOnly = True
        Me.Col12.Width = 40
        '
        'Col11
        '
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Col11.DefaultCellStyle = DataGridViewCellStyle25
        Me.Col11.HeaderText = "11"
        Me.Col11.Name = "Col11"
        Me.Col11.ReadOnly = True
        Me.Col11.Width = 40
        '
        'Col10
        '
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Col10.DefaultCellStyle = DataGridViewCellStyle26
        Me.Col10.HeaderText = "10"
        Me.Col10.Name = "Col10"
        Me.Col10.ReadOnly = True
        Me.Col10.Width = 40
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.Color.Silver
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewTextBoxColumn10.HeaderText = "9"
        Me.DataGridViewTextBoxColumn10.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn10.Width = 40
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.Color.Silver
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewTextBoxColumn9.HeaderText = "8"
        Me.DataGridViewTextBoxColumn9.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn9.Width = 40
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.Color.Silver
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewTextBoxColumn8.HeaderText = "7"
        Me.DataGridViewTextBoxColumn8.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn8.Width = 40
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.Color.Silver
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle30
        Me.DataGridViewTextBoxColumn7.HeaderText = "6"
        Me.DataGridViewTextBoxColumn7.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn7.Width = 40
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.Color.Silver
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle31
        Me.DataGridViewTextBoxColumn6.HeaderText = "5"
        Me.DataGridViewTextBoxColumn6.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn6.Width = 40
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.Color.Silver
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle32
        Me.DataGridViewTextBoxColumn5.HeaderText = "4"
        Me.DataGridViewTextBoxColumn5.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn5.Width = 40
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle33
        Me.DataGridViewTextBoxColumn4.HeaderText = "3"
        Me.DataGridViewTextBoxColumn4.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn4.Width = 40
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle34.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.Color.Silver
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle34
        Me.DataGridViewTextBoxColumn3.HeaderText = "2"
        Me.DataGridViewTextBoxColumn3.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn3.Width = 40
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle35.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.Color.Silver
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle35
        Me.DataGridViewTextBoxColumn2.HeaderText = "1"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.Width = 40
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle36.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle36.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.Color.Silver
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle36
        Me.DataGridViewTextBoxColumn1.HeaderText = "0"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.Width = 40
        '
        'Col16
        '
        DataGridViewCellStyle37.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Col16.DefaultCellStyle = DataGridViewCellStyle37
        Me.Col16.HeaderText = "Hexa"
        Me.Col16.Name = "Col16"
        Me.Col16.ReadOnly = True
        Me.Col16.Width = 50
        '
        'Editeur
        '
        Me.Editeur.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Editeur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Editeur.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Editeur.ForeColor = System.Drawing.Color.White
        Me.Editeur.Location = New System.Drawing.Point(268, 246)
        Me.Editeur.Multiline = True
        Me.Editeur.Name = "Editeur"
        Me.Editeur.ReadOnly = True
        Me.Editeur.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Editeur.Size = New System.Drawing.Size(509, 169)
        Me.Editeur.TabIndex = 0
        Me.Editeur.WordWrap = False
        '
        'ComBox
        '
        Me.ComBox.Controls.Add(Me.GroupBox3)
        Me.ComBox.Controls.Add(Me.ClearReport)
        Me.ComBox.Controls.Add(Me.BoxLocal)
        Me.ComBox.Controls.Add(Me.BoxRemote)
        Me.ComBox.Controls.Add(Me.BoxClientServer)
        Me.ComBox.Controls.Add(Me.BoxReport)
        Me.ComBox.Controls.Add(Me.Label6)
        Me.ComBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComBox.Location = New System.Drawing.Point(781, 26)
        Me.ComBox.Name = "ComBox"
        Me.ComBox.Size = New System.Drawing.Size(229, 568)
        Me.ComBox.TabIndex = 1
        Me.ComBox.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.BoxTimeout)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(9, 256)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Size = New System.Drawing.Size(212, 34)
        Me.GroupBox3.TabIndex = 25
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Timeout"
        '
        'ClearReport
        '
        Me.ClearReport.AutoSize = True
        Me.ClearReport.Font = New System.Drawing.Font("Wingdings 2", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ClearReport.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ClearReport.Location = New System.Drawing.Point(199, 292)
        Me.ClearReport.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ClearReport.Name = "ClearReport"
        Me.ClearReport.Size = New System.Drawing.Size(29, 25)
        Me.ClearReport.TabIndex = 24
        Me.ClearReport.Text = "3"
        Me.Tip.SetToolTip(Me.ClearReport, "Clear Report window")
        '
        'BoxLocal
        '
        Me.BoxLocal.Controls.Add(Me.LabRefresh)
        Me.BoxLocal.Controls.Add(Me.ListInterface)
        Me.BoxLocal.Controls.Add(Me.Label12)
        Me.BoxLocal.Controls.Add(Me.Label5)
        Me.BoxLocal.Controls.Add(Me.BoxLocalPort)
        Me.BoxLocal.ForeColor = System.Drawing.Color.White
        Me.BoxLocal.Location = New System.Drawing.Point(9, 96)
        Me.BoxLocal.Margin = New System.Windows.Forms.Padding(2)
        Me.BoxLocal.Name = "BoxLocal"
        Me.BoxLocal.Padding = New System.Windows.Forms.Padding(2)
        Me.BoxLocal.Size = New System.Drawing.Size(214, 81)
        Me.BoxLocal.TabIndex = 22
        Me.BoxLocal.TabStop = False
        Me.BoxLocal.Text = "Local"
        '
        'LabRefresh
        '
        Me.LabRefresh.Font = New System.Drawing.Font("Webdings", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabRefresh.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabRefresh.Location = New System.Drawing.Point(186, 17)
        Me.LabRefresh.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRefresh.Name = "LabRefresh"
        Me.LabRefresh.Size = New System.Drawing.Size(22, 25)
        Me.LabRefresh.TabIndex = 25
        Me.LabRefresh.Text = "q"
        Me.LabRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tip.SetToolTip(Me.LabRefresh, "Refresh Ethernet adapter list")
        '
        'ListInterface
        '
        Me.ListInterface.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ListInterface.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ListInterface.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ListInterface.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListInterface.ForeColor = System.Drawing.Color.White
        Me.ListInterface.FormattingEnabled = True
        Me.ListInterface.Location = New System.Drawing.Point(38, 18)
        Me.ListInterface.Margin = New System.Windows.Forms.Padding(2)
        Me.ListInterface.Name = "ListInterface"
        Me.ListInterface.Size = New System.Drawing.Size(144, 24)
        Me.ListInterface.TabIndex = 21
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(15, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(17, 13)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "IP"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(7, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Port"
        '
        'BoxLocalPort
        '
        Me.BoxLocalPort.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BoxLocalPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxLocalPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoxLocalPort.ForeColor = System.Drawing.Color.White
        Me.BoxLocalPort.Location = New System.Drawing.Point(38, 48)
        Me.BoxLocalPort.Name = "BoxLocalPort"
        Me.BoxLocalPort.Size = New System.Drawing.Size(64, 22)
        Me.BoxLocalPort.TabIndex = 9
        Me.BoxLocalPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxRemote
        '
        Me.BoxRemote.Controls.Add(Me.LabPing)
        Me.BoxRemote.Controls.Add(Me.Label11)
        Me.BoxRemote.Controls.Add(Me.BoxRemoteIP)
        Me.BoxRemote.Controls.Add(Me.Label3)
        Me.BoxRemote.Controls.Add(Me.BoxRemotePort)
        Me.BoxRemote.ForeColor = System.Drawing.Color.White
        Me.BoxRemote.Location = New System.Drawing.Point(9, 10)
        Me.BoxRemote.Margin = New System.Windows.Forms.Padding(2)
        Me.BoxRemote.Name = "BoxRemote"
        Me.BoxRemote.Padding = New System.Windows.Forms.Padding(2)
        Me.BoxRemote.Size = New System.Drawing.Size(212, 81)
        Me.BoxRemote.TabIndex = 21
        Me.BoxRemote.TabStop = False
        Me.BoxRemote.Text = "Remote"
        '
        'LabPing
        '
        Me.LabPing.AutoSize = True
        Me.LabPing.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPing.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabPing.Location = New System.Drawing.Point(171, 19)
        Me.LabPing.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabPing.Name = "LabPing"
        Me.LabPing.Size = New System.Drawing.Size(32, 15)
        Me.LabPing.TabIndex = 25
        Me.LabPing.Text = "Ping"
        Me.Tip.SetToolTip(Me.LabPing, "Send a Ping command")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(15, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 13)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "IP"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BoxRemoteIP
        '
        Me.BoxRemoteIP.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BoxRemoteIP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxRemoteIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoxRemoteIP.ForeColor = System.Drawing.Color.White
        Me.BoxRemoteIP.Location = New System.Drawing.Point(37, 16)
        Me.BoxRemoteIP.Name = "BoxRemoteIP"
        Me.BoxRemoteIP.Size = New System.Drawing.Size(123, 22)
        Me.BoxRemoteIP.TabIndex = 3
        Me.BoxRemoteIP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(7, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Port"
        '
        'BoxRemotePort
        '
        Me.BoxRemotePort.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BoxRemotePort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxRemotePort.Enabled = False
        Me.BoxRemotePort.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoxRemotePort.ForeColor = System.Drawing.Color.White
        Me.BoxRemotePort.Location = New System.Drawing.Point(38, 47)
        Me.BoxRemotePort.Name = "BoxRemotePort"
        Me.BoxRemotePort.Size = New System.Drawing.Size(67, 22)
        Me.BoxRemotePort.TabIndex = 5
        Me.BoxRemotePort.Text = "44818"
        Me.BoxRemotePort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxClientServer
        '
        Me.BoxClientServer.Controls.Add(Me.PaneauTCP)
        Me.BoxClientServer.Controls.Add(Me.SelectionTCP)
        Me.BoxClientServer.Controls.Add(Me.SelectionUDP)
        Me.BoxClientServer.Enabled = False
        Me.BoxClientServer.ForeColor = System.Drawing.Color.White
        Me.BoxClientServer.Location = New System.Drawing.Point(9, 183)
        Me.BoxClientServer.Name = "BoxClientServer"
        Me.BoxClientServer.Size = New System.Drawing.Size(212, 67)
        Me.BoxClientServer.TabIndex = 17
        Me.BoxClientServer.TabStop = False
        Me.BoxClientServer.Text = "Mode"
        '
    End Sub

End Class
