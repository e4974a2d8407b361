Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono's Save writes every setting not read yet in this run as empty, in memory and in
        ''' user.config. Each setting is assigned to itself first, so that every Save keeps them all.
        ''' </summary>
        Public Overrides Sub Save()
            For Each p As Global.System.Configuration.SettingsProperty In Me.Properties
                Me(p.Name) = Me(p.Name)
            Next
            MyBase.Save()
        End Sub

    End Class

End Namespace
