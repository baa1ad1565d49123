Option Strict On
Option Explicit On
Imports System


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Init declaration des variables membre"

#End Region


#Region "Terminal Panel"

#End Region

End Class
