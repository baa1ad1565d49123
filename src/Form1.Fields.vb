' Holds the form's state: a TCP client and server whose events the form can handle, register and
' coil tables covering every 16-bit address, ten-entry request string lists, default function
' codes and fixed-size OmronCode tables. The constructor builds the designer controls, and Dispose
' frees them before the base form.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ComboBox
Imports Com_TCP_Client_Serveur.ComTCP

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form

    Private WithEvents clientTCP As New ClsClientTCP(Id:=0, DureeAnalyse_ms:=100, DureeEcriture_ms:=100)
    Private WithEvents ServeurTCP As New ClsServeurTCP()

    ''' <summary>
    ''' The UShort.MaxValue bound gives 65536 slots, so any 16-bit address indexes directly without
    ''' range checks.
    ''' </summary>
    Dim Reg(UShort.MaxValue) As Integer
    Dim Coil(UShort.MaxValue) As Boolean
    Dim PreviousTab As String = "Network"
    Dim ListRequeteAscii(9) As String
    Dim ListRequeteBin(9) As String
    Dim RequeteBin As String = String.Empty
    Dim RequeteAscii As String = String.Empty
    Dim RegFunctionCode As String = "03"
    Dim CoilFunctionCode As String = "01"
    Dim DevMax As Integer = 0
    ''' <summary>
    ''' Field initializers run in declaration order, so DevMax is already 0 here and Device starts
    ''' with one element.
    ''' </summary>
    Private Device(DevMax) As OmronDevice


    Private ReadOnly M(0 To 450) As OmronCode
    Private ReadOnly INB(0 To 26) As OmronCode
    Private ReadOnly ErrorLog(0 To 415) As OmronCode
    Private ReadOnly ErFins(0 To 84) As OmronCode

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally ensures the base form is disposed even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
