Namespace My

    ' Mono's settings provider writes only the values that were assigned; the others it saves as
    ' empty values, which are read back empty from then on. So before saving, every setting is
    ' assigned its own value.
    Partial Friend NotInheritable Class MySettings

        Private Sub WriteAllSettings(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.SettingsSaving
            For Each p As System.Configuration.SettingsProperty In Properties
                Me(p.Name) = Me(p.Name)
            Next
        End Sub

    End Class

End Namespace
