<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.MainTabControl = New System.Windows.Forms.TabControl
        Me.LicensingTab = New System.Windows.Forms.TabPage
        Me.LicenseStatus = New CylaTia.Administration.ActiveSync.LicenseStatus
        Me.DevicesTab = New System.Windows.Forms.TabPage
        Me.DeviceManagement = New CylaTia.Administration.ActiveSync.DeviceManagement
        Me.DomainsTab = New System.Windows.Forms.TabPage
        Me.DnsConfiguration = New CylaTia.Administration.ActiveSync.DnsConfiguration
        Me.IisIntegrationTab = New System.Windows.Forms.TabPage
        Me.IisIntegration = New CylaTia.Administration.ActiveSync.IisIntegration
        Me.PostofficeAllocationTab = New System.Windows.Forms.TabPage
        Me.PostofficeAllocation = New CylaTia.Administration.ActiveSync.PostofficeAllocation
        Me.VerificationTab = New System.Windows.Forms.TabPage
        Me.Verification = New CylaTia.Administration.ActiveSync.Verification
        Me.AdvancedTab = New System.Windows.Forms.TabPage
        Me.AdvancedActiveSyncConfiguration = New CylaTia.Administration.ActiveSync.AdvancedConfiguration
        Me.AutoDiscoverTab = New System.Windows.Forms.TabPage
        Me.AutoDiscoverConfigurationHost = New CylaTia.Administration.ActiveSync.AutoDiscoverConfigurationHost
        Me.MainTabControl.SuspendLayout()
        Me.LicensingTab.SuspendLayout()
        Me.DevicesTab.SuspendLayout()
        Me.DomainsTab.SuspendLayout()
        Me.IisIntegrationTab.SuspendLayout()
        Me.PostofficeAllocationTab.SuspendLayout()
        Me.VerificationTab.SuspendLayout()
        Me.AdvancedTab.SuspendLayout()
        Me.AutoDiscoverTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me.LicensingTab)
        Me.MainTabControl.Controls.Add(Me.DevicesTab)
        Me.MainTabControl.Controls.Add(Me.DomainsTab)
        Me.MainTabControl.Controls.Add(Me.AutoDiscoverTab)
        Me.MainTabControl.Controls.Add(Me.IisIntegrationTab)
        Me.MainTabControl.Controls.Add(Me.PostofficeAllocationTab)
        Me.MainTabControl.Controls.Add(Me.VerificationTab)
        Me.MainTabControl.Controls.Add(Me.AdvancedTab)
        Me.MainTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabControl.Location = New System.Drawing.Point(0, 0)
        Me.MainTabControl.Name = "MainTabControl"
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(692, 531)
        Me.MainTabControl.TabIndex = 0
        '
        'LicensingTab
        '
        Me.LicensingTab.Controls.Add(Me.LicenseStatus)
        Me.LicensingTab.Location = New System.Drawing.Point(4, 22)
        Me.LicensingTab.Name = "LicensingTab"
        Me.LicensingTab.Padding = New System.Windows.Forms.Padding(3)
        Me.LicensingTab.Size = New System.Drawing.Size(684, 505)
        Me.LicensingTab.TabIndex = 3
        Me.LicensingTab.Text = "Licensing"
        Me.LicensingTab.UseVisualStyleBackColor = True
        '
        'LicenseStatus
        '
        Me.LicenseStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LicenseStatus.License = Nothing
        Me.LicenseStatus.Location = New System.Drawing.Point(3, 3)
        Me.LicenseStatus.Name = "LicenseStatus"
        Me.LicenseStatus.Size = New System.Drawing.Size(678, 499)
        Me.LicenseStatus.TabIndex = 0
        '
        'DevicesTab
        '
        Me.DevicesTab.Controls.Add(Me.DeviceManagement)
        Me.DevicesTab.Location = New System.Drawing.Point(4, 22)
        Me.DevicesTab.Name = "DevicesTab"
        Me.DevicesTab.Padding = New System.Windows.Forms.Padding(3)
        Me.DevicesTab.Size = New System.Drawing.Size(684, 505)
        Me.DevicesTab.TabIndex = 0
        Me.DevicesTab.Text = "Devices"
        Me.DevicesTab.UseVisualStyleBackColor = True
        '
        'DeviceManagement
        '
        Me.DeviceManagement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DeviceManagement.Location = New System.Drawing.Point(3, 3)
        Me.DeviceManagement.Name = "DeviceManagement"
        Me.DeviceManagement.Size = New System.Drawing.Size(678, 499)
        Me.DeviceManagement.TabIndex = 0
        '
        'DomainsTab
        '
        Me.DomainsTab.Controls.Add(Me.DnsConfiguration)
        Me.DomainsTab.Location = New System.Drawing.Point(4, 22)
        Me.DomainsTab.Name = "DomainsTab"
        Me.DomainsTab.Padding = New System.Windows.Forms.Padding(3)
        Me.DomainsTab.Size = New System.Drawing.Size(684, 505)
        Me.DomainsTab.TabIndex = 5
        Me.DomainsTab.Text = "Domains"
        Me.DomainsTab.UseVisualStyleBackColor = True
        '
        'DnsConfiguration
        '
        Me.DnsConfiguration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DnsConfiguration.Location = New System.Drawing.Point(3, 3)
        Me.DnsConfiguration.Margin = New System.Windows.Forms.Padding(0)
        Me.DnsConfiguration.Name = "DnsConfiguration"
        Me.DnsConfiguration.Size = New System.Drawing.Size(678, 499)
        Me.DnsConfiguration.TabIndex = 1
        '
        'IisIntegrationTab
        '
        Me.IisIntegrationTab.Controls.Add(Me.IisIntegration)
        Me.IisIntegrationTab.Location = New System.Drawing.Point(4, 22)
        Me.IisIntegrationTab.Name = "IisIntegrationTab"
        Me.IisIntegrationTab.Padding = New System.Windows.Forms.Padding(3)
        Me.IisIntegrationTab.Size = New System.Drawing.Size(684, 505)
        Me.IisIntegrationTab.TabIndex = 7
        Me.IisIntegrationTab.Text = "IIS Integration"
        Me.IisIntegrationTab.UseVisualStyleBackColor = True
        '
        'IisIntegration
        '
        Me.IisIntegration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IisIntegration.Location = New System.Drawing.Point(3, 3)
        Me.IisIntegration.Name = "IisIntegration"
        Me.IisIntegration.Size = New System.Drawing.Size(678, 499)
        Me.IisIntegration.TabIndex = 0
        '
        'PostofficeAllocationTab
        '
        Me.PostofficeAllocationTab.Controls.Add(Me.PostofficeAllocation)
        Me.PostofficeAllocationTab.Location = New System.Drawing.Point(4, 22)
        Me.PostofficeAllocationTab.Name = "PostofficeAllocationTab"
        Me.PostofficeAllocationTab.Padding = New System.Windows.Forms.Padding(3)
        Me.PostofficeAllocationTab.Size = New System.Drawing.Size(684, 505)
        Me.PostofficeAllocationTab.TabIndex = 4
        Me.PostofficeAllocationTab.Text = "Postoffice Allocation"
        Me.PostofficeAllocationTab.UseVisualStyleBackColor = True
        '
        'PostofficeAllocation
        '
        Me.PostofficeAllocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PostofficeAllocation.License = Nothing
        Me.PostofficeAllocation.Location = New System.Drawing.Point(3, 3)
        Me.PostofficeAllocation.Name = "PostofficeAllocation"
        Me.PostofficeAllocation.Size = New System.Drawing.Size(678, 499)
        Me.PostofficeAllocation.TabIndex = 0
        '
        'VerificationTab
        '
        Me.VerificationTab.Controls.Add(Me.Verification)
        Me.VerificationTab.Location = New System.Drawing.Point(4, 22)
        Me.VerificationTab.Name = "VerificationTab"
        Me.VerificationTab.Padding = New System.Windows.Forms.Padding(3)
        Me.VerificationTab.Size = New System.Drawing.Size(684, 505)
        Me.VerificationTab.TabIndex = 6
        Me.VerificationTab.Text = "Verification"
        Me.VerificationTab.UseVisualStyleBackColor = True
        '
        'Verification
        '
        Me.Verification.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Verification.Location = New System.Drawing.Point(3, 3)
        Me.Verification.Name = "Verification"
        Me.Verification.Size = New System.Drawing.Size(678, 499)
        Me.Verification.TabIndex = 0
        '
        'AdvancedTab
        '
        Me.AdvancedTab.Controls.Add(Me.AdvancedActiveSyncConfiguration)
        Me.AdvancedTab.Location = New System.Drawing.Point(4, 22)
        Me.AdvancedTab.Name = "AdvancedTab"
        Me.AdvancedTab.Padding = New System.Windows.Forms.Padding(3)
        Me.AdvancedTab.Size = New System.Drawing.Size(684, 505)
        Me.AdvancedTab.TabIndex = 2
        Me.AdvancedTab.Text = "Advanced"
        Me.AdvancedTab.UseVisualStyleBackColor = True
        '
        'AdvancedActiveSyncConfiguration
        '
        Me.AdvancedActiveSyncConfiguration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AdvancedActiveSyncConfiguration.Location = New System.Drawing.Point(3, 3)
        Me.AdvancedActiveSyncConfiguration.Margin = New System.Windows.Forms.Padding(0)
        Me.AdvancedActiveSyncConfiguration.Name = "AdvancedActiveSyncConfiguration"
        Me.AdvancedActiveSyncConfiguration.Size = New System.Drawing.Size(678, 499)
        Me.AdvancedActiveSyncConfiguration.TabIndex = 0
        '
        'AutoDiscoverTab
        '
        Me.AutoDiscoverTab.Controls.Add(Me.AutoDiscoverConfigurationHost)
        Me.AutoDiscoverTab.Location = New System.Drawing.Point(4, 22)
        Me.AutoDiscoverTab.Name = "AutoDiscoverTab"
        Me.AutoDiscoverTab.Size = New System.Drawing.Size(684, 505)
        Me.AutoDiscoverTab.TabIndex = 8
        Me.AutoDiscoverTab.Text = "AutoDiscover"
        Me.AutoDiscoverTab.UseVisualStyleBackColor = True
        '
        'AutoDiscoverConfigurationHost
        '
        Me.AutoDiscoverConfigurationHost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AutoDiscoverConfigurationHost.Location = New System.Drawing.Point(0, 0)
        Me.AutoDiscoverConfigurationHost.Margin = New System.Windows.Forms.Padding(0)
        Me.AutoDiscoverConfigurationHost.Name = "AutoDiscoverConfigurationHost"
        Me.AutoDiscoverConfigurationHost.Size = New System.Drawing.Size(684, 505)
        Me.AutoDiscoverConfigurationHost.TabIndex = 0
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 531)
        Me.Controls.Add(Me.MainTabControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainForm"
        Me.Text = "CylaTia ActiveSync Management"
        Me.MainTabControl.ResumeLayout(False)
        Me.LicensingTab.ResumeLayout(False)
        Me.DevicesTab.ResumeLayout(False)
        Me.DomainsTab.ResumeLayout(False)
        Me.IisIntegrationTab.ResumeLayout(False)
        Me.PostofficeAllocationTab.ResumeLayout(False)
        Me.VerificationTab.ResumeLayout(False)
        Me.AdvancedTab.ResumeLayout(False)
        Me.AutoDiscoverTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainTabControl As System.Windows.Forms.TabControl
    Friend WithEvents DevicesTab As System.Windows.Forms.TabPage
    Friend WithEvents DeviceManagement As DeviceManagement
    Friend WithEvents AdvancedTab As System.Windows.Forms.TabPage
    Friend WithEvents LicensingTab As System.Windows.Forms.TabPage
    Friend WithEvents PostofficeAllocationTab As System.Windows.Forms.TabPage
    Friend WithEvents PostofficeAllocation As PostofficeAllocation
    Friend WithEvents LicenseStatus As LicenseStatus
    Friend WithEvents DomainsTab As System.Windows.Forms.TabPage
    Friend WithEvents AdvancedActiveSyncConfiguration As AdvancedConfiguration
    Friend WithEvents VerificationTab As System.Windows.Forms.TabPage
    Friend WithEvents Verification As Verification
    Friend WithEvents IisIntegrationTab As System.Windows.Forms.TabPage
    Friend WithEvents IisIntegration As IisIntegration
    Friend WithEvents DnsConfiguration As DnsConfiguration
    Friend WithEvents AutoDiscoverTab As System.Windows.Forms.TabPage
    Friend WithEvents AutoDiscoverConfigurationHost As AutoDiscoverConfigurationHost

End Class
