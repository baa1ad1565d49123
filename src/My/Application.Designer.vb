Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Com_TCP_Client_Serveur.Form1
        End Sub
    End Class
End Namespace
