' Hosts the auto-discovery settings form as this host's only configuration section.
Imports CylaTia.Forms

Public Class AutoDiscoverConfigurationHost
    Inherits ConfigurationSectionsHost

    Protected Overrides Sub AddConfigurationSections()
        AddConfigurationSection(New AutoDiscoverConfiguration)
    End Sub

End Class
