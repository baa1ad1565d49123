Partial Class Form1
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabC = New System.Windows.Forms.TabControl()
        Me.Network = New System.Windows.Forms.TabPage()
        Me.BtStopBrowsing = New System.Windows.Forms.Button()
        Me.Bt_Browse = New System.Windows.Forms.Button()
        Me.GroupBoxLastIP = New System.Windows.Forms.GroupBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.IPmin = New System.Windows.Forms.TextBox()
        Me.IPmax = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Label39 = New System.Windows.Forms.Label()
        Me.GroupBoxScanOption = New System.Windows.Forms.GroupBox()
        Me.OptionRemote = New System.Windows.Forms.RadioButton()
        Me.OptionLocal = New System.Windows.Forms.RadioButton()
        Me.LabIP = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBoxSubNetwork = New System.Windows.Forms.GroupBox()
        Me.LabPoint2 = New System.Windows.Forms.Label()
        Me.BoxIP2 = New System.Windows.Forms.TextBox()
        Me.BoxIP1 = New System.Windows.Forms.TextBox()
        Me.BoxIP0 = New System.Windows.Forms.TextBox()
        Me.LabPoint = New System.Windows.Forms.Label()
        Me.CipTab = New System.Windows.Forms.TabPage()
        Me.GroupCIP_CIA = New System.Windows.Forms.GroupBox()
        Me.LabFlecheAttribut = New System.Windows.Forms.Label()
        Me.CIPAttribut = New System.Windows.Forms.TextBox()
        Me.CIPInstance = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ListCIP = New System.Windows.Forms.ComboBox()
        Me.CIPClass = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LabFlecheClass = New System.Windows.Forms.Label()
        Me.CIPRPSize = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LabClass = New System.Windows.Forms.Label()
        Me.Bt_SendCIP = New System.Windows.Forms.Button()
        Me.GroupCIP_TagName = New System.Windows.Forms.GroupBox()
        Me.CIPQty = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LabValue = New System.Windows.Forms.Label()
        Me.LabType = New System.Windows.Forms.Label()
        Me.LabSize = New System.Windows.Forms.Label()
        Me.CIPData_Value = New System.Windows.Forms.TextBox()
        Me.CIPPath_Size = New System.Windows.Forms.TextBox()
        Me.LabFlecheType = New System.Windows.Forms.Label()
        Me.CIPData_Type = New System.Windows.Forms.TextBox()
        Me.ListTagName = New System.Windows.Forms.ComboBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.CIPData_Size = New System.Windows.Forms.TextBox()
        Me.GroupCIP_CSD = New System.Windows.Forms.GroupBox()
        Me.CIPCmd65 = New System.Windows.Forms.Panel()
        Me.CSD_Option = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CSD_Protocol = New System.Windows.Forms.Label()
        Me.CIPCmd2items = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.EIPItem1Data = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.EIPItem2L = New System.Windows.Forms.TextBox()
        Me.EIPItem2 = New System.Windows.Forms.TextBox()
        Me.EIPItems = New System.Windows.Forms.TextBox()
        Me.EIPItem1L = New System.Windows.Forms.TextBox()
        Me.EIPItem1 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.EIPTimeout = New System.Windows.Forms.TextBox()
        Me.EIPInterface = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.GroupCIP_Service = New System.Windows.Forms.GroupBox()
        Me.LabService = New System.Windows.Forms.Label()
        Me.LabFlecheService = New System.Windows.Forms.Label()
        Me.CIPService = New System.Windows.Forms.TextBox()
        Me.GroupCIP_Header = New System.Windows.Forms.GroupBox()
        Me.LabCommand = New System.Windows.Forms.Label()
        Me.LabFlecheCmd = New System.Windows.Forms.Label()
        Me.EIPOption = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.EIPSender = New System.Windows.Forms.TextBox()
        Me.EIPStatus = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.EIPSession = New System.Windows.Forms.TextBox()
        Me.EIPlength = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.EIPCommand = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.MsgService = New System.Windows.Forms.TabPage()
        Me.OptionNXCSG = New System.Windows.Forms.RadioButton()
        Me.OptionNXEIC = New System.Windows.Forms.RadioButton()
        Me.OptionNX102 = New System.Windows.Forms.RadioButton()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Bt_SendMService = New System.Windows.Forms.Button()
        Me.GroupMS = New System.Windows.Forms.GroupBox()
        Me.Group_MS = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.LabMSUnit = New System.Windows.Forms.Label()
        Me.MS_Unit = New System.Windows.Forms.TextBox()
        Me.MS_SubIndex = New System.Windows.Forms.TextBox()
        Me.LabMSSub = New System.Windows.Forms.Label()
        Me.LabMSIndex = New System.Windows.Forms.Label()
        Me.MS_Index = New System.Windows.Forms.TextBox()
        Me.LabAttribut2 = New System.Windows.Forms.Label()
        Me.LabClass2 = New System.Windows.Forms.Label()
        Me.LabFlecheInstance = New System.Windows.Forms.Label()
        Me.LabFlecheClass2 = New System.Windows.Forms.Label()
        Me.LabFlecheAttribut2 = New System.Windows.Forms.Label()
        Me.LabService2 = New System.Windows.Forms.Label()
        Me.LabFlecheService2 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.ListMS = New System.Windows.Forms.ComboBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.MS_DataSize = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.MS_Sequence = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.MS_Attribut = New System.Windows.Forms.TextBox()
        Me.MS_Instance = New System.Windows.Forms.TextBox()
        Me.MS_Class = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.MS_Service = New System.Windows.Forms.TextBox()
        Me.FINS = New System.Windows.Forms.TabPage()
        Me.PanelFINSSendEvery = New System.Windows.Forms.Panel()
        Me.OptionFINSSendCycle = New System.Windows.Forms.CheckBox()
        Me.CycleFINS = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.LabFins = New System.Windows.Forms.Label()
        Me.LabFlecheFins = New System.Windows.Forms.Label()
        Me.LabFINSReq = New System.Windows.Forms.Label()
        Me.Bt_SendFins = New System.Windows.Forms.Button()
        Me.ListFINS = New System.Windows.Forms.ComboBox()
        Me.FINSHeader = New System.Windows.Forms.GroupBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.SID = New System.Windows.Forms.TextBox()
        Me.SA2 = New System.Windows.Forms.TextBox()
        Me.SA1 = New System.Windows.Forms.TextBox()
        Me.SNA = New System.Windows.Forms.TextBox()
        Me.DA2 = New System.Windows.Forms.TextBox()
        Me.DA1 = New System.Windows.Forms.TextBox()
        Me.DNA = New System.Windows.Forms.TextBox()
        Me.GCT = New System.Windows.Forms.TextBox()
        Me.RSV = New System.Windows.Forms.TextBox()
        Me.ICF = New System.Windows.Forms.TextBox()
        Me.FINS_TCPHeader = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BoxLength = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Modbus = New System.Windows.Forms.TabPage()
        Me.PanelSendEvery = New System.Windows.Forms.Panel()
        Me.OptionMdbSendCycle = New System.Windows.Forms.CheckBox()
        Me.CycleMdb = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.LabFlecheModbus = New System.Windows.Forms.Label()
        Me.LabModbus = New System.Windows.Forms.Label()
        Me.LabModbusReq = New System.Windows.Forms.Label()
        Me.ListModbus = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.BoxProtocID = New System.Windows.Forms.TextBox()
        Me.BoxMBAPlength = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.BoxTransID = New System.Windows.Forms.TextBox()
        Me.Bt_SendMbus = New System.Windows.Forms.Button()
        Me.Terminal = New System.Windows.Forms.TabPage()
        Me.PanelTermSendEvery = New System.Windows.Forms.Panel()
        Me.OptionTermSendCycle = New System.Windows.Forms.CheckBox()
        Me.CycleTerm = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.ClearListTerm = New System.Windows.Forms.Label()
        Me.GroupBoxBtTerm = New System.Windows.Forms.GroupBox()
        Me.BtEsc = New System.Windows.Forms.Button()
        Me.BtTab = New System.Windows.Forms.Button()
        Me.BtAck = New System.Windows.Forms.Button()
        Me.BtEnq = New System.Windows.Forms.Button()
        Me.BtEot = New System.Windows.Forms.Button()
        Me.BtEtx = New System.Windows.Forms.Button()
        Me.BtStx = New System.Windows.Forms.Button()
        Me.BtLf = New System.Windows.Forms.Button()
        Me.BtCr = New System.Windows.Forms.Button()
        Me.LabAscBin = New System.Windows.Forms.Label()
        Me.SelectionTermBin = New System.Windows.Forms.RadioButton()
        Me.SelectionTermAscii = New System.Windows.Forms.RadioButton()
        Me.LabTerm = New System.Windows.Forms.Label()
        Me.ListTerm = New System.Windows.Forms.ComboBox()
        Me.OptionAutoReply = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Bt_SendTerm = New System.Windows.Forms.Button()
        Me.Booster = New System.Windows.Forms.TabPage()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.ListBooster = New System.Windows.Forms.ComboBox()
        Me.LabConvert = New System.Windows.Forms.Label()
        Me.BoostRepAscii = New System.Windows.Forms.Label()
        Me.BoostAscii = New System.Windows.Forms.Label()
        Me.CptBoostResp = New System.Windows.Forms.Label()
        Me.CptBoostReq = New System.Windows.Forms.Label()
        Me.BtBoost = New System.Windows.Forms.CheckBox()
        Me.RepBooster = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.BtTeach = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.BoxTimeout = New System.Windows.Forms.TextBox()
        Me.NodeTree = New System.Windows.Forms.TreeView()
        Me.CMS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMS_Item1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DgReg = New System.Windows.Forms.DataGridView()
        Me.Col0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupModbus = New System.Windows.Forms.GroupBox()
        Me.PanelCoil = New System.Windows.Forms.Panel()
        Me.CoilsInput = New System.Windows.Forms.RadioButton()
        Me.DiscreteInput = New System.Windows.Forms.RadioButton()
        Me.LabelFunction = New System.Windows.Forms.Label()
        Me.SelectionReal = New System.Windows.Forms.RadioButton()
        Me.SelectionDec = New System.Windows.Forms.RadioButton()
        Me.SelectionHexa = New System.Windows.Forms.RadioButton()
        Me.LabelUnitID = New System.Windows.Forms.Label()
        Me.UnitID = New System.Windows.Forms.TextBox()
        Me.Quantity = New System.Windows.Forms.TextBox()
        Me.LabQty = New System.Windows.Forms.Label()
        Me.PanelCheckMonitor = New System.Windows.Forms.Panel()
        Me.CheckBoxMonitor = New System.Windows.Forms.CheckBox()
        Me.LabMonitor = New System.Windows.Forms.Label()
        Me.BtFill = New System.Windows.Forms.Button()
        Me.BtModCell = New System.Windows.Forms.Button()
        Me.LabModCell = New System.Windows.Forms.Label()
        Me.StartAddress = New System.Windows.Forms.TextBox()
        Me.PanelReg = New System.Windows.Forms.Panel()
        Me.HoldingReg = New System.Windows.Forms.RadioButton()
        Me.InputReg = New System.Windows.Forms.RadioButton()
        Me.DgCoil = New System.Windows.Forms.DataGridView()
        Me.Col15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Editeur = New System.Windows.Forms.TextBox()
        Me.ComBox = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ClearReport = New System.Windows.Forms.Label()
        Me.BoxLocal = New System.Windows.Forms.GroupBox()
        Me.LabRefresh = New System.Windows.Forms.Label()
        Me.ListInterface = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BoxLocalPort = New System.Windows.Forms.TextBox()
        Me.BoxRemote = New System.Windows.Forms.GroupBox()
        Me.LabPing = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.BoxRemoteIP = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BoxRemotePort = New System.Windows.Forms.TextBox()
        Me.BoxClientServer = New System.Windows.Forms.GroupBox()
        Me.PaneauTCP = New System.Windows.Forms.Panel()
        Me.SelectionServer = New System.Windows.Forms.RadioButton()
        Me.SelectionClient = New System.Windows.Forms.RadioButton()
        Me.SelectionTCP = New System.Windows.Forms.RadioButton()
        Me.SelectionUDP = New System.Windows.Forms.RadioButton()
        Me.BoxReport = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.OptionTimeStamp = New System.Windows.Forms.CheckBox()
        Me.BtStart = New System.Windows.Forms.Button()
        Me.TimStatus = New System.Windows.Forms.Timer(Me.components)
        Me.PanelStart = New System.Windows.Forms.Panel()
        Me.TimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.GroupMdbSlave = New System.Windows.Forms.GroupBox()
        Me.LabStopMonitor = New System.Windows.Forms.Label()
        Me.OptionAscii = New System.Windows.Forms.CheckBox()
        Me.AfficheCrLf = New System.Windows.Forms.CheckBox()
        Me.Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.OptionEcho = New System.Windows.Forms.CheckBox()
        Me.OptionBin = New System.Windows.Forms.CheckBox()
        Me.OptionAllCIP = New System.Windows.Forms.CheckBox()
        Me.ClearEditor = New System.Windows.Forms.Label()
        Me.LabNewVersion = New System.Windows.Forms.Label()
        Me.OptionModbus = New System.Windows.Forms.CheckBox()
        Me.LabHelp = New System.Windows.Forms.Label()
        Me.Lab_Tutorial = New System.Windows.Forms.Label()
        Me.Lab_About = New System.Windows.Forms.Label()
        Me.TimRcv = New System.Windows.Forms.Timer(Me.components)
        Me.TimBooster = New System.Windows.Forms.Timer(Me.components)
        Me.PanelEditeur = New System.Windows.Forms.Panel()
        Me.LabDisplay = New System.Windows.Forms.Label()
        Me.BarOnLine = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TimCheckVersion = New System.Windows.Forms.Timer(Me.components)
        Me.TimCycleMdb = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimMonitorMdb = New System.Windows.Forms.Timer(Me.components)
        Me.LabQteSelect = New System.Windows.Forms.Label()
        Me.MenuHelp = New System.Windows.Forms.GroupBox()
        Me.Bt_CloseHelp = New System.Windows.Forms.Button()
        Me.TimCycleTerm = New System.Windows.Forms.Timer(Me.components)
        Me.TimCycleFINS = New System.Windows.Forms.Timer(Me.components)
        Me.TabC.SuspendLayout()
        Me.Network.SuspendLayout()
        Me.GroupBoxLastIP.SuspendLayout()
        Me.GroupBoxScanOption.SuspendLayout()
        Me.GroupBoxSubNetwork.SuspendLayout()
        Me.CipTab.SuspendLayout()
        Me.GroupCIP_CIA.SuspendLayout()
        Me.GroupCIP_TagName.SuspendLayout()
        Me.GroupCIP_CSD.SuspendLayout()
        Me.CIPCmd65.SuspendLayout()
        Me.CIPCmd2items.SuspendLayout()
        Me.GroupCIP_Service.SuspendLayout()
        Me.GroupCIP_Header.SuspendLayout()
        Me.MsgService.SuspendLayout()
        Me.GroupMS.SuspendLayout()
        Me.Group_MS.SuspendLayout()
        Me.FINS.SuspendLayout()
        Me.PanelFINSSendEvery.SuspendLayout()
        Me.FINSHeader.SuspendLayout()
        Me.FINS_TCPHeader.SuspendLayout()
        Me.Modbus.SuspendLayout()
        Me.PanelSendEvery.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Terminal.SuspendLayout()
        Me.PanelTermSendEvery.SuspendLayout()
        Me.GroupBoxBtTerm.SuspendLayout()
        Me.Booster.SuspendLayout()
        Me.CMS.SuspendLayout()
        CType(Me.DgReg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupModbus.SuspendLayout()
        Me.PanelCoil.SuspendLayout()
        Me.PanelCheckMonitor.SuspendLayout()
        Me.PanelReg.SuspendLayout()
        CType(Me.DgCoil, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ComBox.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.BoxLocal.SuspendLayout()
        Me.BoxRemote.SuspendLayout()
        Me.BoxClientServer.SuspendLayout()
        Me.PaneauTCP.SuspendLayout()
        Me.PanelStart.SuspendLayout()
        Me.GroupMdbSlave.SuspendLayout()
        Me.PanelEditeur.SuspendLayout()
        Me.MenuHelp.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabC
        '
        Me.TabC.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabC.Controls.Add(Me.Network)
        Me.TabC.Controls.Add(Me.CipTab)
        Me.TabC.Controls.Add(Me.MsgService)
        Me.TabC.Controls.Add(Me.FINS)
        Me.TabC.Controls.Add(Me.Modbus)
        Me.TabC.Controls.Add(Me.Terminal)
        Me.TabC.Controls.Add(Me.Booster)
        Me.TabC.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabC.HotTrack = True
        Me.TabC.ItemSize = New System.Drawing.Size(56, 28)
        Me.TabC.Location = New System.Drawing.Point(10, 11)
        Me.TabC.Name = "TabC"
        Me.TabC.SelectedIndex = 0
        Me.TabC.Size = New System.Drawing.Size(766, 195)
        Me.TabC.TabIndex = 0
        '
        'Network
        '
        Me.Network.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Network.Controls.Add(Me.BtStopBrowsing)
        Me.Network.Controls.Add(Me.Bt_Browse)
        Me.Network.Controls.Add(Me.GroupBoxLastIP)
        Me.Network.Controls.Add(Me.Label10)
        Me.Network.Controls.Add(Me.Label39)
        Me.Network.Controls.Add(Me.GroupBoxScanOption)
        Me.Network.Controls.Add(Me.LabIP)
        Me.Network.Controls.Add(Me.Label2)
        Me.Network.Controls.Add(Me.GroupBoxSubNetwork)
        Me.Network.ForeColor = System.Drawing.Color.White
        Me.Network.Location = New System.Drawing.Point(4, 32)
        Me.Network.Margin = New System.Windows.Forms.Padding(2)
        Me.Network.Name = "Network"
        Me.Network.Size = New System.Drawing.Size(758, 159)
        Me.Network.TabIndex = 4
        Me.Network.Text = "Network"
        '
        'BtStopBrowsing
        '
        Me.BtStopBrowsing.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtStopBrowsing.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.BtStopBrowsing.Location = New System.Drawing.Point(540, 39)
        Me.BtStopBrowsing.Margin = New System.Windows.Forms.Padding(2)
        Me.BtStopBrowsing.Name = "BtStopBrowsing"
        Me.BtStopBrowsing.Size = New System.Drawing.Size(112, 72)
        Me.BtStopBrowsing.TabIndex = 53
        Me.BtStopBrowsing.Text = "Stop Browsing"
        Me.BtStopBrowsing.UseVisualStyleBackColor = True
        Me.BtStopBrowsing.Visible = False
        '
        'Bt_Browse
        '
        Me.Bt_Browse.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_Browse.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Bt_Browse.Location = New System.Drawing.Point(540, 39)
        Me.Bt_Browse.Margin = New System.Windows.Forms.Padding(2)
        Me.Bt_Browse.Name = "Bt_Browse"
        Me.Bt_Browse.Size = New System.Drawing.Size(112, 72)
        Me.Bt_Browse.TabIndex = 43
        Me.Bt_Browse.Text = "Browse"
        Me.Bt_Browse.UseVisualStyleBackColor = True
        '
        'GroupBoxLastIP
        '
        Me.GroupBoxLastIP.Controls.Add(Me.Label71)
        Me.GroupBoxLastIP.Controls.Add(Me.Label70)
        Me.GroupBoxLastIP.Controls.Add(Me.IPmin)
        Me.GroupBoxLastIP.Controls.Add(Me.IPmax)
        Me.GroupBoxLastIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxLastIP.ForeColor = System.Drawing.Color.White
        Me.GroupBoxLastIP.Location = New System.Drawing.Point(218, 12)
        Me.GroupBoxLastIP.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBoxLastIP.Name = "GroupBoxLastIP"
        Me.GroupBoxLastIP.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBoxLastIP.Size = New System.Drawing.Size(73, 117)
        Me.GroupBoxLastIP.TabIndex = 81
        Me.GroupBoxLastIP.TabStop = False
        Me.GroupBoxLastIP.Text = "Last IP"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(4, 43)
        Me.Label71.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(19, 29)
        Me.Label71.TabIndex = 84
        Me.Label71.Text = "."
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.White
        Me.Label70.Location = New System.Drawing.Point(33, 58)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(22, 13)
        Me.Label70.TabIndex = 83
        Me.Label70.Text = "TO"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'IPmin
        '
        Me.IPmin.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.IPmin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IPmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IPmin.ForeColor = System.Drawing.Color.White
        Me.IPmin.Location = New System.Drawing.Point(27, 31)
        Me.IPmin.Margin = New System.Windows.Forms.Padding(2)
        Me.IPmin.Name = "IPmin"
        Me.IPmin.Size = New System.Drawing.Size(34, 21)
        Me.IPmin.TabIndex = 81
        Me.IPmin.Text = "1"
        Me.IPmin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'IPmax
        '
        Me.IPmax.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.IPmax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IPmax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IPmax.ForeColor = System.Drawing.Color.White
        Me.IPmax.Location = New System.Drawing.Point(27, 82)
        Me.IPmax.Margin = New System.Windows.Forms.Padding(2)
        Me.IPmax.Name = "IPmax"
        Me.IPmax.Size = New System.Drawing.Size(34, 21)
        Me.IPmax.TabIndex = 82
        Me.IPmax.Text = "254"
        Me.IPmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.ImageIndex = 2
        Me.Label10.ImageList = Me.ImageList
        Me.Label10.Location = New System.Drawing.Point(155, 134)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 15)
        Me.Label10.TabIndex = 75
        Me.Label10.Text = "      Warning"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "Null.bmp")
        Me.ImageList.Images.SetKeyName(1, "Bleu.bmp")
        Me.ImageList.Images.SetKeyName(2, "Warning.bmp")
        Me.ImageList.Images.SetKeyName(3, "Error.bmp")
        Me.ImageList.Images.SetKeyName(4, "PC.bmp")
        Me.ImageList.Images.SetKeyName(5, "Server.bmp")
        Me.ImageList.Images.SetKeyName(6, "Gris.bmp")
        Me.ImageList.Images.SetKeyName(7, "Unknown.bmp")
        Me.ImageList.Images.SetKeyName(8, "Null.bmp")
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label39.ImageIndex = 3
        Me.Label39.ImageList = Me.ImageList
        Me.Label39.Location = New System.Drawing.Point(97, 134)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(52, 15)
        Me.Label39.TabIndex = 76
        Me.Label39.Text = "      Error"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBoxScanOption
        '
        Me.GroupBoxScanOption.Controls.Add(Me.OptionRemote)
        Me.GroupBoxScanOption.Controls.Add(Me.OptionLocal)
        Me.GroupBoxScanOption.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxScanOption.ForeColor = System.Drawing.Color.White
        Me.GroupBoxScanOption.Location = New System.Drawing.Point(301, 12)
        Me.GroupBoxScanOption.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBoxScanOption.Name = "GroupBoxScanOption"
        Me.GroupBoxScanOption.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBoxScanOption.Size = New System.Drawing.Size(212, 117)
        Me.GroupBoxScanOption.TabIndex = 80
        Me.GroupBoxScanOption.TabStop = False
        Me.GroupBoxScanOption.Text = "Scan  devices method"
        '
        'OptionRemote
        '
        Me.OptionRemote.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OptionRemote.Location = New System.Drawing.Point(39, 71)
        Me.OptionRemote.Name = "OptionRemote"
        Me.OptionRemote.Size = New System.Drawing.Size(143, 38)
        Me.OptionRemote.TabIndex = 80
        Me.OptionRemote.Text = "Remote Network (scan IP address)"
        Me.Tip.SetToolTip(Me.OptionRemote, "Scan using TCP searching Omron PLC, controller, NA, NB and other devices like Mod" &
        "bus TCP, Ethernet/IP devices")
        Me.OptionRemote.UseVisualStyleBackColor = True
        '
        'OptionLocal
        '
        Me.OptionLocal.Checked = True
        Me.OptionLocal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OptionLocal.Location = New System.Drawing.Point(39, 25)
        Me.OptionLocal.Name = "OptionLocal"
        Me.OptionLocal.Size = New System.Drawing.Size(152, 40)
        Me.OptionLocal.TabIndex = 79
        Me.OptionLocal.TabStop = True
        Me.OptionLocal.Text = "Local Network (UDP broadcast)"
        Me.Tip.SetToolTip(Me.OptionLocal, "Broadcast using UDP  (Unsuitable over Internet) to quickly scan the entire Subnet" &
        "work")
        Me.OptionLocal.UseVisualStyleBackColor = True
        '
        'LabIP
        '
        Me.LabIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabIP.ForeColor = System.Drawing.Color.Yellow
        Me.LabIP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabIP.Location = New System.Drawing.Point(322, 134)
        Me.LabIP.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabIP.Name = "LabIP"
        Me.LabIP.Size = New System.Drawing.Size(191, 19)
        Me.LabIP.TabIndex = 47
        Me.LabIP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.ImageIndex = 1
        Me.Label2.ImageList = Me.ImageList
        Me.Label2.Location = New System.Drawing.Point(11, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 15)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "      Running"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBoxSubNetwork
        '
        Me.GroupBoxSubNetwork.Controls.Add(Me.LabPoint2)
        Me.GroupBoxSubNetwork.Controls.Add(Me.BoxIP2)
        Me.GroupBoxSubNetwork.Controls.Add(Me.BoxIP1)
        Me.GroupBoxSubNetwork.Controls.Add(Me.BoxIP0)
        Me.GroupBoxSubNetwork.Controls.Add(Me.LabPoint)
        Me.GroupBoxSubNetwork.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxSubNetwork.ForeColor = System.Drawing.Color.White
        Me.GroupBoxSubNetwork.Location = New System.Drawing.Point(13, 12)
        Me.GroupBoxSubNetwork.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBoxSubNetwork.Name = "GroupBoxSubNetwork"
        Me.GroupBoxSubNetwork.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBoxSubNetwork.Size = New System.Drawing.Size(195, 117)
        Me.GroupBoxSubNetwork.TabIndex = 65
        Me.GroupBoxSubNetwork.TabStop = False
        Me.GroupBoxSubNetwork.Text = "SubNetwork"
        '
        'LabPoint2
        '
        Me.LabPoint2.AutoSize = True
        Me.LabPoint2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPoint2.Location = New System.Drawing.Point(117, 43)
        Me.LabPoint2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabPoint2.Name = "LabPoint2"
        Me.LabPoint2.Size = New System.Drawing.Size(19, 29)
        Me.LabPoint2.TabIndex = 4
        Me.LabPoint2.Text = "."
        '
        'BoxIP2
        '
        Me.BoxIP2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BoxIP2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxIP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoxIP2.ForeColor = System.Drawing.Color.White
        Me.BoxIP2.Location = New System.Drawing.Point(144, 50)
        Me.BoxIP2.Margin = New System.Windows.Forms.Padding(2)
        Me.BoxIP2.Name = "BoxIP2"
        Me.BoxIP2.Size = New System.Drawing.Size(34, 21)
        Me.BoxIP2.TabIndex = 3
        Me.BoxIP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxIP1
        '
        Me.BoxIP1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BoxIP1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxIP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoxIP1.ForeColor = System.Drawing.Color.White
        Me.BoxIP1.Location = New System.Drawing.Point(78, 50)
        Me.BoxIP1.Margin = New System.Windows.Forms.Padding(2)
        Me.BoxIP1.Name = "BoxIP1"
        Me.BoxIP1.Size = New System.Drawing.Size(34, 21)
        Me.BoxIP1.TabIndex = 2
        Me.BoxIP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BoxIP0
        '
        Me.BoxIP0.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BoxIP0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BoxIP0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoxIP0.ForeColor = System.Drawing.Color.White
        Me.BoxIP0.Location = New System.Drawing.Point(10, 50)
        Me.BoxIP0.Margin = New System.Windows.Forms.Padding(2)
        Me.BoxIP0.Name = "BoxIP0"
        Me.BoxIP0.Size = New System.Drawing.Size(34, 21)
        Me.BoxIP0.TabIndex = 1
        Me.BoxIP0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabPoint
        '
        Me.LabPoint.AutoSize = True
        Me.LabPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPoint.Location = New System.Drawing.Point(51, 43)
        Me.LabPoint.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabPoint.Name = "LabPoint"
        Me.LabPoint.Size = New System.Drawing.Size(19, 29)
        Me.LabPoint.TabIndex = 0
        Me.LabPoint.Text = "."
        '
        'CipTab
        '
        Me.CipTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CipTab.Controls.Add(Me.GroupCIP_CIA)
        Me.CipTab.Controls.Add(Me.Bt_SendCIP)
        Me.CipTab.Controls.Add(Me.GroupCIP_TagName)
        Me.CipTab.Controls.Add(Me.GroupCIP_CSD)
        Me.CipTab.Controls.Add(Me.GroupCIP_Service)
        Me.CipTab.Controls.Add(Me.GroupCIP_Header)
        Me.CipTab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CipTab.Location = New System.Drawing.Point(4, 32)
        Me.CipTab.Name = "CIP"
        Me.CipTab.Size = New System.Drawing.Size(758, 159)
        Me.CipTab.TabIndex = 2
        Me.CipTab.Text = "CIP"
        '
        'GroupCIP_CIA
        '
        Me.GroupCIP_CIA.Controls.Add(Me.LabFlecheAttribut)
        Me.GroupCIP_CIA.Controls.Add(Me.CIPAttribut)
        Me.GroupCIP_CIA.Controls.Add(Me.CIPInstance)
        Me.GroupCIP_CIA.Controls.Add(Me.Label19)
        Me.GroupCIP_CIA.Controls.Add(Me.Label22)
        Me.GroupCIP_CIA.Controls.Add(Me.ListCIP)
        Me.GroupCIP_CIA.Controls.Add(Me.CIPClass)
        Me.GroupCIP_CIA.Controls.Add(Me.Label18)
        Me.GroupCIP_CIA.Controls.Add(Me.LabFlecheClass)
        Me.GroupCIP_CIA.Controls.Add(Me.CIPRPSize)
        Me.GroupCIP_CIA.Controls.Add(Me.Label15)
        Me.GroupCIP_CIA.Controls.Add(Me.LabClass)
        Me.GroupCIP_CIA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupCIP_CIA.ForeColor = System.Drawing.Color.White
        Me.GroupCIP_CIA.Location = New System.Drawing.Point(119, 80)
        Me.GroupCIP_CIA.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupCIP_CIA.Name = "GroupCIP_CIA"
        Me.GroupCIP_CIA.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupCIP_CIA.Size = New System.Drawing.Size(265, 70)
        Me.GroupCIP_CIA.TabIndex = 35
        Me.GroupCIP_CIA.TabStop = False
        Me.GroupCIP_CIA.Text = "Req Path"
        '
        'LabFlecheAttribut
        '
        Me.LabFlecheAttribut.AutoSize = True
        Me.LabFlecheAttribut.Font = New System.Drawing.Font("Webdings", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabFlecheAttribut.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabFlecheAttribut.Location = New System.Drawing.Point(178, 32)
        Me.LabFlecheAttribut.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabFlecheAttribut.Name = "LabFlecheAttribut"
        Me.LabFlecheAttribut.Size = New System.Drawing.Size(23, 20)
        Me.LabFlecheAttribut.TabIndex = 38
        Me.LabFlecheAttribut.Text = "6"
        '
        'CIPAttribut
        '
        Me.CIPAttribut.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CIPAttribut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CIPAttribut.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CIPAttribut.ForeColor = System.Drawing.Color.White
        Me.CIPAttribut.Location = New System.Drawing.Point(142, 30)
        Me.CIPAttribut.Name = "CIPAttribut"
        Me.CIPAttribut.Size = New System.Drawing.Size(34, 23)
        Me.CIPAttribut.TabIndex = 10
        Me.CIPAttribut.Tag = ""
        Me.CIPAttribut.Text = "01"
        Me.CIPAttribut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CIPInstance
        '
        Me.CIPInstance.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CIPInstance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CIPInstance.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CIPInstance.ForeColor = System.Drawing.Color.White
        Me.CIPInstance.Location = New System.Drawing.Point(99, 30)
        Me.CIPInstance.Name = "CIPInstance"
        Me.CIPInstance.Size = New System.Drawing.Size(36, 23)
        Me.CIPInstance.TabIndex = 8
        Me.CIPInstance.Tag = "24"
        Me.CIPInstance.Text = "01"
        Me.CIPInstance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(140, 14)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(51, 15)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "Attribute"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Silver
        Me.Label22.Location = New System.Drawing.Point(5, 15)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(31, 15)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "Size"
        '
        'ListCIP
        '
        Me.ListCIP.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ListCIP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ListCIP.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListCIP.ForeColor = System.Drawing.Color.White
        Me.ListCIP.FormattingEnabled = True
        Me.ListCIP.ItemHeight = 16
        Me.ListCIP.Location = New System.Drawing.Point(204, 29)
        Me.ListCIP.Name = "ListCIP"
        Me.ListCIP.Size = New System.Drawing.Size(324, 24)
        Me.ListCIP.TabIndex = 12
        '
        'CIPClass
        '
        Me.CIPClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CIPClass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CIPClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CIPClass.ForeColor = System.Drawing.Color.White
        Me.CIPClass.Location = New System.Drawing.Point(37, 30)
        Me.CIPClass.Name = "CIPClass"
        Me.CIPClass.Size = New System.Drawing.Size(35, 23)
        Me.CIPClass.TabIndex = 20
        Me.CIPClass.Text = "01"
        Me.CIPClass.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(92, 14)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 15)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "Instance"
        '
        'LabFlecheClass
        '
        Me.LabFlecheClass.AutoSize = True
        Me.LabFlecheClass.Font = New System.Drawing.Font("Webdings", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabFlecheClass.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabFlecheClass.Location = New System.Drawing.Point(76, 32)
        Me.LabFlecheClass.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabFlecheClass.Name = "LabFlecheClass"
        Me.LabFlecheClass.Size = New System.Drawing.Size(23, 20)
        Me.LabFlecheClass.TabIndex = 35
        Me.LabFlecheClass.Text = "6"
        '
        'CIPRPSize
        '
        Me.CIPRPSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CIPRPSize.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CIPRPSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CIPRPSize.ForeColor = System.Drawing.Color.Silver
        Me.CIPRPSize.Location = New System.Drawing.Point(2, 33)
        Me.CIPRPSize.Name = "CIPRPSize"
        Me.CIPRPSize.Size = New System.Drawing.Size(34, 16)
        Me.CIPRPSize.TabIndex = 17
        Me.CIPRPSize.Text = "03"
        Me.CIPRPSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(37, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(37, 15)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Class"
        '
        'LabClass
        '
        Me.LabClass.AutoSize = True
        Me.LabClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabClass.ForeColor = System.Drawing.Color.Silver
        Me.LabClass.Location = New System.Drawing.Point(34, 52)
        Me.LabClass.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabClass.Name = "LabClass"
        Me.LabClass.Size = New System.Drawing.Size(41, 13)
        Me.LabClass.TabIndex = 37
        Me.LabClass.Text = "Identity"
        Me.LabClass.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Bt_SendCIP
        '
        Me.Bt_SendCIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_SendCIP.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Bt_SendCIP.Location = New System.Drawing.Point(665, 90)
        Me.Bt_SendCIP.Name = "Bt_SendCIP"
        Me.Bt_SendCIP.Size = New System.Drawing.Size(82, 60)
        Me.Bt_SendCIP.TabIndex = 1
        Me.Bt_SendCIP.Text = "Send"
        Me.Bt_SendCIP.UseVisualStyleBackColor = True
        '
        'GroupCIP_TagName
        '
        Me.GroupCIP_TagName.Controls.Add(Me.CIPQty)
        Me.GroupCIP_TagName.Controls.Add(Me.Label69)
        Me.GroupCIP_TagName.Controls.Add(Me.Label13)
        Me.GroupCIP_TagName.Controls.Add(Me.LabValue)
        Me.GroupCIP_TagName.Controls.Add(Me.LabType)
        Me.GroupCIP_TagName.Controls.Add(Me.LabSize)
        Me.GroupCIP_TagName.Controls.Add(Me.CIPData_Value)
        Me.GroupCIP_TagName.Controls.Add(Me.CIPPath_Size)
        Me.GroupCIP_TagName.Controls.Add(Me.LabFlecheType)
        Me.GroupCIP_TagName.Controls.Add(Me.CIPData_Type)
        Me.GroupCIP_TagName.Controls.Add(Me.ListTagName)
        Me.GroupCIP_TagName.Controls.Add(Me.Label63)
        Me.GroupCIP_TagName.Controls.Add(Me.Label62)
        Me.GroupCIP_TagName.Controls.Add(Me.Label61)
        Me.GroupCIP_TagName.Controls.Add(Me.CIPData_Size)
        Me.GroupCIP_TagName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupCIP_TagName.ForeColor = System.Drawing.Color.White
        Me.GroupCIP_TagName.Location = New System.Drawing.Point(388, 80)
        Me.GroupCIP_TagName.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupCIP_TagName.Name = "GroupCIP_TagName"
        Me.GroupCIP_TagName.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupCIP_TagName.Size = New System.Drawing.Size(272, 70)
        Me.GroupCIP_TagName.TabIndex = 37
        Me.GroupCIP_TagName.TabStop = False
        '
        'CIPQty
        '
        Me.CIPQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CIPQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CIPQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CIPQty.ForeColor = System.Drawing.Color.White
        Me.CIPQty.Location = New System.Drawing.Point(370, 30)
        Me.CIPQty.Name = "CIPQty"
        Me.CIPQty.Size = New System.Drawing.Size(28, 23)
        Me.CIPQty.TabIndex = 56
        Me.CIPQty.Text = "01"
        Me.CIPQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.Silver
        Me.Label69.Location = New System.Drawing.Point(373, 13)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(24, 15)
        Me.Label69.TabIndex = 55
        Me.Label69.Text = "Qty"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Silver
        Me.Label13.Location = New System.Drawing.Point(212, 11)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 15)
        Me.Label13.TabIndex = 54
        Me.Label13.Text = "Tag Name"
        '
        'LabValue
        '
        Me.LabValue.AutoSize = True
        Me.LabValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabValue.ForeColor = System.Drawing.Color.Silver
        Me.LabValue.Location = New System.Drawing.Point(463, 13)
        Me.LabValue.Name = "LabValue"
        Me.LabValue.Size = New System.Drawing.Size(38, 15)
        Me.LabValue.TabIndex = 53
        Me.LabValue.Text = "Value"
        '
        'LabType
        '
        Me.LabType.AutoSize = True
        Me.LabType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabType.ForeColor = System.Drawing.Color.Silver
        Me.LabType.Location = New System.Drawing.Point(402, 13)
        Me.LabType.Name = "LabType"
        Me.LabType.Size = New System.Drawing.Size(33, 15)
        Me.LabType.TabIndex = 52
        Me.LabType.Text = "Type"
        '
        'LabSize
        '
        Me.LabSize.AutoSize = True
        Me.LabSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSize.ForeColor = System.Drawing.Color.Silver
        Me.LabSize.Location = New System.Drawing.Point(85, 13)
        Me.LabSize.Name = "LabSize"
        Me.LabSize.Size = New System.Drawing.Size(60, 15)
        Me.LabSize.TabIndex = 51
        Me.LabSize.Text = "Data Size"
        '
        'CIPData_Value
        '
        Me.CIPData_Value.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CIPData_Value.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CIPData_Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CIPData_Value.ForeColor = System.Drawing.Color.White
        Me.CIPData_Value.Location = New System.Drawing.Point(452, 28)
        Me.CIPData_Value.Name = "CIPData_Value"
        Me.CIPData_Value.Size = New System.Drawing.Size(80, 23)
        Me.CIPData_Value.TabIndex = 37
        Me.CIPData_Value.Tag = ""
        Me.CIPData_Value.Text = "01"
        Me.CIPData_Value.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CIPData_Value.Visible = False
        '
        'CIPPath_Size
        '
        Me.CIPPath_Size.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CIPPath_Size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CIPPath_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CIPPath_Size.ForeColor = System.Drawing.Color.Silver
        Me.CIPPath_Size.Location = New System.Drawing.Point(14, 31)
        Me.CIPPath_Size.Name = "CIPPath_Size"
        Me.CIPPath_Size.Size = New System.Drawing.Size(24, 23)
        Me.CIPPath_Size.TabIndex = 13
        Me.CIPPath_Size.Tag = ""
        Me.CIPPath_Size.Text = "01"
        Me.CIPPath_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabFlecheType
        '
        Me.LabFlecheType.AutoSize = True
        Me.LabFlecheType.Font = New System.Drawing.Font("Webdings", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LabFlecheType.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LabFlecheType.Location = New System.Drawing.Point(429, 31)
        Me.LabFlecheType.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabFlecheType.Name = "LabFlecheType"
        Me.LabFlecheType.Size = New System.Drawing.Size(23, 20)
        Me.LabFlecheType.TabIndex = 36
        Me.LabFlecheType.Text = "6"
        Me.LabFlecheType.Visible = False
        '
        'CIPData_Type
        '
        Me.CIPData_Type.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CIPData_Type.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CIPData_Type.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CIPData_Type.ForeColor = System.Drawing.Color.White
        Me.CIPData_Type.Location = New System.Drawing.Point(402, 29)
        Me.CIPData_Type.Name = "CIPData_Type"
        Me.CIPData_Type.Size = New System.Drawing.Size(28, 23)
        Me.CIPData_Type.TabIndex = 21
        Me.CIPData_Type.Text = "01"
        Me.CIPData_Type.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CIPData_Type.Visible = False
        '
        'ListTagName
        '
        Me.ListTagName.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ListTagName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ListTagName.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListTagName.ForeColor = System.Drawing.Color.White
        Me.ListTagName.FormattingEnabled = True
        Me.ListTagName.ItemHeight = 16
        Me.ListTagName.Location = New System.Drawing.Point(134, 31)
        Me.ListTagName.Name = "ListTagName"
        Me.ListTagName.Size = New System.Drawing.Size(232, 24)
        Me.ListTagName.TabIndex = 50
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Silver
        Me.Label63.Location = New System.Drawing.Point(57, 13)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(30, 15)
        Me.Label63.TabIndex = 49
        Me.Label63.Text = "ansi"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Silver
        Me.Label62.Location = New System.Drawing.Point(58, 33)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(24, 17)
        Me.Label62.TabIndex = 48
        Me.Label62.Text = "91"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Silver
        Me.Label61.Location = New System.Drawing.Point(2, 13)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(59, 15)
        Me.Label61.TabIndex = 47
        Me.Label61.Text = "Path Size"
        '
        'CIPData_Size
        '
        Me.CIPData_Size.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CIPData_Size.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CIPData_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CIPData_Size.ForeColor = System.Drawing.Color.Silver
        Me.CIPData_Size.Location = New System.Drawing.Point(80, 33)
        Me.CIPData_Size.Name = "CIPData_Size"
        Me.CIPData_Size.Size = New System.Drawing.Size(34, 16)
        Me.CIPData_Size.TabIndex = 46
        Me.CIPData_Size.Text = "03"
        Me.CIPData_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub

End Class
