' Shares one License between a license status control and a post-office allocation control and
' keeps them in step: license activation or a status refresh reloads the allocation, and an
' allocation refresh updates the licenses-consumed display.
Imports System.Windows.Forms
Imports CylaTia.Licensing

Public Class Licensing

    Dim License As CylaTia.Licensing.License = New License("CylaTia ActiveSync")

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' Both controls receive this same License reference, and they get it only after the base
        ' load has run.
        Me.LicenseStatus.License = Me.License
        Me.PostofficeAllocation.License = Me.License
    End Sub

    Private Sub HandleLicenseActivation() Handles LicenseStatus.LicenseActivated
        Me.PostofficeAllocation.LoadAllocation()
    End Sub

    Private Sub HandleLicenseStatusDisplayRefresh() Handles LicenseStatus.DisplayRefreshed
        Me.PostofficeAllocation.LoadAllocation()
    End Sub

    Private Sub HandlePostofficeAllocationDisplayRefresh() Handles PostofficeAllocation.DisplayRefreshed
        Me.LicenseStatus.RefreshLicensesConsumedDisplay()
    End Sub

End Class
