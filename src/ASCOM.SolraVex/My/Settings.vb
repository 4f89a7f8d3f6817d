Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Config finds each setting by the name of its control. .NET looks the name up without
        ''' regard to case, Mono's settings with it; this finds the setting as .NET does.
        ''' </summary>
        Default Public Overrides Property Item(ByVal propertyName As String) As Object
            Get
                Return MyBase.Item(SettingName(propertyName))
            End Get
            Set(ByVal value As Object)
                MyBase.Item(SettingName(propertyName)) = value
            End Set
        End Property

        Private Function SettingName(ByVal name As String) As String
            If Properties(name) Is Nothing Then
                For Each p As System.Configuration.SettingsProperty In Properties
                    If String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase) Then Return p.Name
                Next
            End If
            Return name
        End Function

        ''' <summary>
        ''' Mono's settings store writes a value still at its default as empty text, so the next
        ''' start reads it back empty. Setting each value again before a save stores it as it reads.
        ''' </summary>
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each p As System.Configuration.SettingsProperty In Me.Properties
                Me(p.Name) = Me(p.Name)
            Next
        End Sub

    End Class

End Namespace
