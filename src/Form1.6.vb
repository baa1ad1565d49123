Imports System
Imports System.Net.NetworkInformation
Imports Com_TCP_Client_Serveur.ComTCP
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


End Class
