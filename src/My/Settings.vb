Namespace My

    Partial Friend NotInheritable Class MySettings

        ' Mono saves every setting that was not set in this run as blank; setting each to its value keeps it.
        Private Sub MySettings_SettingsSaving(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each vPropriedade As System.Configuration.SettingsProperty In Me.Properties
                Me(vPropriedade.Name) = Me(vPropriedade.Name)
            Next
        End Sub

    End Class

End Namespace
