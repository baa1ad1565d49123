Module Commun
    ''' <summary>Ligne choisie dans la liste d'aide (Form2), vide si aucun choix</summary>
    Public Selection As String = ""
End Module
