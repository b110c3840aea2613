' Shows the stored auto-discovery settings in a form section, lets the user edit them with a live
' preview URL, and writes them back on apply. UpdateControls copies the site manager values into
' the controls and then calls UpdateControlStates. Every control change handler also calls
' UpdateControlStates to refresh which controls are enabled or visible and to rebuild the preview.
' ApplyChanges saves the controls and then advertises the change, while CancelChanges reloads the
' controls from the stored values.
#Region "Imports"

Imports CylaTia.Forms
Imports CylaTia.Installation

#End Region

Public Class AutoDiscoverConfiguration

#Region "Form Processing"

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        UpdateControls()
    End Sub

#End Region

#Region "Loading And Saving"

    Private Sub UpdateControls()
        AutoDiscoverEnabledCheckbox.Checked = (ActiveSyncSiteManager.AutoDiscoveryStatus = 1)
        ReportSSL.Checked = ActiveSyncSiteManager.AutoDiscoveryReportsSSL

        Dim intDomainReportingMode As Integer = CInt(ActiveSyncSiteManager.AutoDiscoveryDomainMode)

        ' A stored mode at or beyond the item count falls back to index 0 rather than being
        ' assigned out of range.
        If intDomainReportingMode >= DomainReportingMode.Items.Count Then
            intDomainReportingMode = 0
        End If

        DomainReportingMode.SelectedIndex = intDomainReportingMode

        DomainValue.Text = ActiveSyncSiteManager.AutoDiscoveryDomainValue

        UpdateControlStates()
    End Sub

    Private Sub UpdateControlStates()
        ReportSSL.Enabled = AutoDiscoverEnabledCheckbox.Checked
        DomainReportingMode.Enabled = AutoDiscoverEnabledCheckbox.Checked
        DomainValue.Enabled = AutoDiscoverEnabledCheckbox.Checked
        ' Index 0 builds the preview without the typed value, so the text box is hidden for that
        ' mode.
        DomainValue.Visible = (DomainReportingMode.SelectedIndex <> 0)

        Dim DomainExample As String = "example.com"
        Dim DomainModeValue As String

        ' For example, mode 1 with the value "mail" gives "mail.example.com", and mode 2 uses the
        ' typed text alone. Any other index, including 0 or -1, uses example.com.
        Select Case DomainReportingMode.SelectedIndex
            Case 1
                DomainModeValue = String.Format("{0}.{1}", DomainValue.Text, DomainExample)

            Case 2
                DomainModeValue = DomainValue.Text

            Case Else
                DomainModeValue = DomainExample

        End Select

        ExampleUrl.Text = String.Format("http{0}://{1}/Microsoft-Server-ActiveSync", _
                                        IIf(ReportSSL.Checked, "s", ""), _
                                        DomainModeValue)
    End Sub

    Public Overrides Sub ApplyChanges()
        ' Write all values back to registry
        ActiveSyncSiteManager.AutoDiscoveryStatus = IIf(AutoDiscoverEnabledCheckbox.Checked, 1, 0)

        ActiveSyncSiteManager.AutoDiscoveryReportsSSL = ReportSSL.Checked

        ' The selected list index is stored as the mode, which is why UpdateControls can map it
        ' straight back to SelectedIndex.
        ActiveSyncSiteManager.AutoDiscoveryDomainMode = DomainReportingMode.SelectedIndex
        ActiveSyncSiteManager.AutoDiscoveryDomainValue = DomainValue.Text

        ' Advertise configuration changes
        ActiveSyncSiteManager.AdvertiseConfigurationChanges()
    End Sub

    Public Overrides Sub CancelChanges()
        UpdateControls()
    End Sub

#End Region

#Region "Event Handling"

    Private Sub ReportSSL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportSSL.CheckedChanged
        UpdateControlStates()
    End Sub

    Private Sub DomainReportingMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DomainReportingMode.SelectedIndexChanged
        UpdateControlStates()
    End Sub

    Private Sub DomainValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DomainValue.TextChanged
        UpdateControlStates()
    End Sub

    Private Sub AutoDiscoverEnabledCheckbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoDiscoverEnabledCheckbox.CheckedChanged
        UpdateControlStates()
    End Sub

#End Region

#Region "Launch Wizard"

    Private Sub LaunchWizardButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LaunchWizardButton.Click
        ' Launch the ActiveSync Configuration Wizard
        Dim Wizard As ConfigurationWizard.ActiveSyncConfigurationWizard

        ' The wizard is shown modally and is disposed once the dialog closes.
        Wizard = New ConfigurationWizard.ActiveSyncConfigurationWizard("")
        With Wizard
            .ShowDialog()
            .Dispose()
        End With
    End Sub

#End Region
End Class
