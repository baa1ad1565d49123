Namespace My
    Partial Friend NotInheritable Class MySettings
        ''' <summary>
        ''' Mono writes a value that was read but never changed as an empty text, which the next
        ''' start then loads instead of the default; setting each value again makes Save write it.
        ''' </summary>
        Public Overrides Sub Save()
            For Each Valeur As System.Configuration.SettingsPropertyValue In PropertyValues
                Valeur.PropertyValue = Valeur.PropertyValue
            Next
            MyBase.Save()
        End Sub
    End Class
End Namespace
