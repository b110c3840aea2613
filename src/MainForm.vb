' Main window that hands one License instance to the license status and postoffice allocation
' controls, removes the IIS tab when no web server type is installed, and relays control events so
' a refresh of one display updates the other.
Imports CylaTia.Licensing
Imports CylaTia.Administration.Web.Servers

Public Class MainForm
    ''' <summary>
    ''' One instance is shared by both controls, so they see the same license state.
    ''' </summary>
    Private License As New License("CylaTia ActiveSync")



    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        ' Check IIS integration availablility - on operating systems other than Windows Server 2003
        ' its possible that IIS is just not installed / available, in this case remove the related
        ' tabs
        If WebServerManagement.GetInstalledServerTypes.Count = 0 Then
            MainTabControl.TabPages.Remove(IisIntegrationTab)
        End If
        Try
            ' The catch below treats an EntryPointNotFoundException from either assignment as a
            ' sign that the installed product is too old, and closes the application.
            Me.LicenseStatus.License = License
            Me.PostofficeAllocation.License = License

        Catch x As System.EntryPointNotFoundException
            MessageBox.Show("The installation of CylaTia on this machine is too old to support ActiveSync.", "CylaTia Version Upgrade Required", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Application.Exit()
        End Try
    End Sub

    Private Sub HandleLicenseActivation() Handles LicenseStatus.LicenseActivated
        ' Reloads the allocations after activation so that view reflects the newly activated
        ' license.
        Me.PostofficeAllocation.LoadAllocation()
    End Sub

    Private Sub HandleLicenseStatusDisplayRefresh() Handles LicenseStatus.DisplayRefreshed
        Me.PostofficeAllocation.LoadAllocation()
    End Sub

    Private Sub HandlePostofficeAllocationDisplayRefresh() Handles PostofficeAllocation.DisplayRefreshed
        Me.LicenseStatus.RefreshLicensesConsumedDisplay()
    End Sub

    Private Sub HandleAutoDiscoverConfigurationChange() Handles DnsConfiguration.AutoDiscoverConfigurationChange
        Me.AutoDiscoverConfigurationHost.RefreshControlStatuses()
    End Sub
End Class
