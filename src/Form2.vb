''' <summary>Liste d'aide : la ligne choisie (double-clic ou Entrée) va dans Commun.Selection</summary>
Public Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents LB As ListBox

    Public Sub New()
        LB = New ListBox()
        SuspendLayout()
        LB.BackColor = Color.FromArgb(64, 64, 64)
        LB.ForeColor = Color.White
        LB.Font = New Font("Courier New", 9.75!)
        LB.Location = New Point(12, 12)
        LB.Name = "LB"
        LB.Size = New Size(960, 540)
        BackColor = Color.FromArgb(64, 64, 64)
        ClientSize = New Size(984, 561)
        Controls.Add(LB)
        FormBorderStyle = FormBorderStyle.SizableToolWindow
        KeyPreview = True
        Name = "Form2"
        ShowInTaskbar = False
        StartPosition = FormStartPosition.Manual
        Text = "Help"
        ResumeLayout(False)
    End Sub

    Private Sub Choisir()
        If LB.SelectedItem IsNot Nothing Then Commun.Selection = LB.SelectedItem.ToString
        Close()
    End Sub

    Private Sub LB_DoubleClick(sender As Object, e As EventArgs) Handles LB.DoubleClick
        Choisir()
    End Sub

    Private Sub LB_KeyDown(sender As Object, e As KeyEventArgs) Handles LB.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Choisir()
        ElseIf e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub
End Class
