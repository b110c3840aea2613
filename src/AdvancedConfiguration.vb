''' <summary>
''' Supplies the configuration host with its sections, adding the ActiveSync status section first
''' and the conversation logging section second.
''' </summary>
Public Class AdvancedConfiguration
    Inherits ConfigurationSectionsHost

    Public Sub New()
        MyBase.New()
    End Sub

    Protected Overrides Sub AddConfigurationSections()
        AddConfigurationSection(New ActiveSyncStatusConfiguration)
        AddConfigurationSection(New ConversationLoggingConfiguration)
    End Sub

End Class
