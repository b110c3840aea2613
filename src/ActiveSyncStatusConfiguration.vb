Imports CylaTia.Administration.Registry

Public Class ActiveSyncStatusConfiguration
    Inherits AdvancedConfigurationSection

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        UpdateControls()
    End Sub


    Private Sub UpdateControls()

        ' The box is ticked only when the stored value is exactly 1; 0L is passed as the default.
        ActiveSyncEnabledCheckbox.Checked = RegistryAccess.GetRegistryLong("SOFTWARE\CylaTia\CylaTia", "ActiveSync", 0L, "") = 1

        UpdateControlStates()
    End Sub

    Private Sub UpdateControlStates()
    End Sub

    Public Overrides Sub ApplyChanges()

        ' The setting is written before the reload flag so the service rereads the new value.
        RegistryAccess.SetRegistryLong("SOFTWARE\CylaTia\CylaTia", "ActiveSync", IIf(ActiveSyncEnabledCheckbox.Checked = True, 1, 0), &H80000002)

        'Indicate to the service that the settings need to be reloaded.
        RegistryAccess.SetRegistryLong("SOFTWARE\CylaTia\CylaTia", "ActiveSync Reload", 1L, &H80000002)

    End Sub

    ''' <summary>
    ''' Rereading the registry discards any unsaved checkbox change.
    ''' </summary>
    Public Overrides Sub CancelChanges()
        UpdateControls()
    End Sub

End Class
