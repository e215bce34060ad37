Namespace My

    Partial Friend NotInheritable Class MySettings

        'Mono saves a setting that was only read, never set, as an empty value, so that the next start
        'reads "" in place of its default (registered "no" among them). Setting each value first saves it whole.
        Public Overrides Sub Save()
            For Each value As Global.System.Configuration.SettingsPropertyValue In Me.PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
            MyBase.Save()
        End Sub
    End Class
End Namespace
