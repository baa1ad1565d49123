' Declares the main window's controls and the form-level state behind them, as one part of a
' designer-generated partial class. The controls are grouped into tab pages for a terminal, FINS,
' CIP and Modbus, plus a shared group box for remote IP, remote and local ports, client or server
' selection and a report box. The state fields include a UdpClient with its local and remote
' endpoints, connection and reply flags, a receive buffer, transaction and sequence counters, and
' FINS node strings. Every field declared with Dim here is private to Form1, so only members of
' this class, in any of its partial files, can read or change it.
Imports Com_TCP_Client_Serveur.ComTCP
Imports System.Net.Sockets
Imports System.Runtime.InteropServices


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Code généré par le Concepteur Windows Form "

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets handlers attach through Handles clauses, and assigning a
    ''' new control to one of these fields moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents TabC As TabControl
    Friend WithEvents Terminal As TabPage
    Friend WithEvents Bt_SendTerm As Button
    Friend WithEvents FINS As TabPage
    Friend WithEvents Editeur As TextBox
    Friend WithEvents CipTab As TabPage
    Friend WithEvents Modbus As TabPage
    Friend WithEvents ComBox As GroupBox
    Friend WithEvents BtStart As Button
    Friend WithEvents BoxReport As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents BoxLocalPort As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents BoxRemotePort As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents BoxRemoteIP As TextBox
    Friend WithEvents ListFINS As ComboBox
    Friend WithEvents FINSHeader As GroupBox
    Friend WithEvents FINS_TCPHeader As GroupBox
    Friend WithEvents BoxLength As TextBox
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Bt_SendFins As Button
    Friend WithEvents Bt_SendCIP As Button
    Friend WithEvents Bt_SendMbus As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents BoxClientServer As GroupBox
    ''' <summary>
    ''' Radio buttons are mutually exclusive only among siblings in the same parent container, so
    ''' moving one to another panel or group box breaks that exclusion.
    ''' </summary>
    Friend WithEvents SelectionClient As RadioButton
    Friend WithEvents SelectionServer As RadioButton
    Friend WithEvents SA2 As TextBox
    Friend WithEvents SA1 As TextBox
    Friend WithEvents SNA As TextBox
    Friend WithEvents DA2 As TextBox
    Friend WithEvents DA1 As TextBox
    Friend WithEvents DNA As TextBox
    Friend WithEvents GCT As TextBox
    Friend WithEvents RSV As TextBox
    Friend WithEvents ICF As TextBox
    Friend WithEvents LabFINSReq As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents OptionTimeStamp As CheckBox
    Friend WithEvents SID As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents LabModbusReq As Label
    Friend WithEvents ListModbus As ComboBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label14 As Label
    Friend WithEvents BoxProtocID As TextBox
    Friend WithEvents BoxMBAPlength As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents BoxTransID As TextBox
    Friend WithEvents DgReg As DataGridView
    Friend WithEvents BtFill As Button
    Friend WithEvents BtModCell As Button
    Friend WithEvents Label70 As Label
    Friend WithEvents IPmin As TextBox
    Friend WithEvents IPmax As TextBox
    Friend WithEvents LabRefresh As Label
    Friend WithEvents Quantity As TextBox
    Friend WithEvents LabQty As Label
    Friend WithEvents LabAttribut2 As Label
    Friend WithEvents MenuHelp As GroupBox
    Friend WithEvents Lab_About As Label
    Friend WithEvents Lab_Tutorial As Label
    Friend WithEvents Bt_CloseHelp As Button
    Friend WithEvents Group_MS As GroupBox
    Friend WithEvents MS_Index As TextBox
    Friend WithEvents MS_SubIndex As TextBox
    Friend WithEvents LabMSSub As Label
    Friend WithEvents LabMSIndex As Label
    Friend WithEvents LabMSUnit As Label
    Friend WithEvents MS_Unit As TextBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents SelectionReal As RadioButton
    Friend WithEvents LabelUnitID As Label
    Friend WithEvents UnitID As TextBox
    Friend WithEvents LabelFunction As Label
    ''' <summary>
    ''' These four radio buttons are named after the four Modbus data tables: input registers,
    ''' holding registers, discrete inputs and coils.
    ''' </summary>
    Friend WithEvents InputReg As RadioButton
    Friend WithEvents HoldingReg As RadioButton
    Friend WithEvents DiscreteInput As RadioButton
    Friend WithEvents CoilsInput As RadioButton
    Friend WithEvents PanelCoil As Panel
    Friend WithEvents PanelReg As Panel
    Friend WithEvents PanelTermSendEvery As Panel
    Friend WithEvents OptionTermSendCycle As CheckBox
    Friend WithEvents CycleTerm As TextBox
    Friend WithEvents Label72 As Label
    ''' <summary>
    ''' Declared WithEvents, so its Tick can be handled through a Handles clause; it sits next to
    ''' OptionTermSendCycle and CycleTerm, which are named for cyclic terminal sending.
    ''' </summary>
    Friend WithEvents TimCycleTerm As Timer
    Friend WithEvents PanelFINSSendEvery As Panel
    Friend WithEvents OptionFINSSendCycle As CheckBox
    Friend WithEvents CycleFINS As TextBox
    Friend WithEvents Label73 As Label
    ''' <summary>
    ''' The FINS counterpart of TimCycleTerm, declared next to OptionFINSSendCycle and CycleFINS.
    ''' </summary>
    Friend WithEvents TimCycleFINS As Timer
    ''' <summary>
    ''' Ten text-box columns, Col0 to Col9, for a DataGridView.
    ''' </summary>
    Friend WithEvents Col0 As DataGridViewTextBoxColumn
    Friend WithEvents Col1 As DataGridViewTextBoxColumn
    Friend WithEvents Col2 As DataGridViewTextBoxColumn
    Friend WithEvents Col3 As DataGridViewTextBoxColumn
    Friend WithEvents Col4 As DataGridViewTextBoxColumn
    Friend WithEvents Col5 As DataGridViewTextBoxColumn
    Friend WithEvents Col6 As DataGridViewTextBoxColumn
    Friend WithEvents Col7 As DataGridViewTextBoxColumn
    Friend WithEvents Col8 As DataGridViewTextBoxColumn
    Friend WithEvents Col9 As DataGridViewTextBoxColumn
#End Region


    ''' <summary>
    ''' Typed As Object, so anything stored here must be cast back to its real type before its
    ''' members can be used with early binding.
    ''' </summary>
    Dim UDPstate As Object
    ''' <summary>
    ''' Holds the UDP socket; RemoteEP and LocalEP below keep the addresses it talks to and binds
    ''' on, and all three stay Nothing until assigned.
    ''' </summary>
    Dim ClientUDP As UdpClient
    Dim RemoteEP As System.Net.IPEndPoint
    Dim LocalEP As System.Net.IPEndPoint
    ''' <summary>
    ''' A Boolean field starts False, so the form begins in the not-connected state.
    ''' </summary>
    Dim Connected As Boolean
    Dim RespTimeOut As Boolean
    ''' <summary>
    ''' This array is Nothing, not empty, until assigned, so its Length cannot be read before then.
    ''' </summary>
    Dim Recv() As Byte
    Dim LastMsg As String
    Dim ConnectionID As String
    Dim SenderID As Integer
    Dim Receiving As Boolean
    Dim SessionID As String
    Dim Vsid As Integer
    ''' <summary>
    ''' TagListID and TagListName are both Nothing until assigned.
    ''' </summary>
    Dim TagListID() As String
    Dim TagListName() As String
    Dim probleme As Boolean
    Dim Reply As String
    Dim ReplyOk As Boolean
    Dim SelNode As Integer
    Dim SubNet As String
    Dim BoosterbReq() As Byte
    Dim BoosterbRep() As Byte
    Dim BoostWaitResponse As Boolean
    Dim CptBoosterReq As Integer
    Dim CptBoosterResp As Integer
    Dim NeutraliseValueChange As Boolean
    Dim Browsing As Boolean
    Dim version As String
    Dim NoError As Boolean
    Dim SmartReqIdx As Integer
    Dim VersionWebText As String
    ''' <summary>
    ''' Starts at 0 like every Integer field; an Integer is wider than the 16-bit transaction
    ''' identifier of a Modbus TCP header.
    ''' </summary>
    Dim TransID As Integer
    Dim SequenceMS As Integer
    Dim SourisDown As Boolean
    Dim Newversion As Boolean
    Dim SendingFINS As Boolean
    Dim NoeudFINSlocal As String
    Dim NoeudFINSdest As String
    Dim ReponseFINS As String
    Dim FinsErr As FinsErreur

#Region "Update function code FINS reponse"

#End Region

    ''' <summary>
    ''' Starts False like the other Boolean flags.
    ''' </summary>
    Dim Mondebug As Boolean


End Class
