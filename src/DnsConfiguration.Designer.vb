<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DnsConfiguration
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DnsConfiguration))
        Me.DnsConfigurationContainer = New System.Windows.Forms.GroupBox
        Me.RootLayout = New System.Windows.Forms.TableLayoutPanel
        Me.DomainsList = New System.Windows.Forms.ListView
        Me.DomainNameColumn = New System.Windows.Forms.ColumnHeader
        Me.HostNameColumn = New System.Windows.Forms.ColumnHeader
        Me.SSLColumn = New System.Windows.Forms.ColumnHeader
        Me.ExplanationLabel = New System.Windows.Forms.Label
        Me.ButtonsLayout = New System.Windows.Forms.FlowLayoutPanel
        Me.ConfigureSelectedDomainsButton = New System.Windows.Forms.Button
        Me.AutoConfigureMailDomainButton = New System.Windows.Forms.Button
        Me.RefreshDomainsButton = New System.Windows.Forms.Button
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.DNSServerText = New System.Windows.Forms.Label
        Me.lblDNSServer = New System.Windows.Forms.Label
        Me.LaunchWizardButton = New System.Windows.Forms.Button
        Me.DnsConfigurationContainer.SuspendLayout()
        Me.RootLayout.SuspendLayout()
        Me.ButtonsLayout.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DnsConfigurationContainer
        '
        Me.DnsConfigurationContainer.Controls.Add(Me.RootLayout)
        Me.DnsConfigurationContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DnsConfigurationContainer.Location = New System.Drawing.Point(0, 0)
        Me.DnsConfigurationContainer.Name = "DnsConfigurationContainer"
        Me.DnsConfigurationContainer.Size = New System.Drawing.Size(670, 379)
        Me.DnsConfigurationContainer.TabIndex = 0
        Me.DnsConfigurationContainer.TabStop = False
        Me.DnsConfigurationContainer.Text = "Mail Domain Configuration"
        '
        'RootLayout
        '
        Me.RootLayout.ColumnCount = 1
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.Controls.Add(Me.DomainsList, 0, 2)
        Me.RootLayout.Controls.Add(Me.ExplanationLabel, 0, 0)
        Me.RootLayout.Controls.Add(Me.ButtonsLayout, 0, 3)
        Me.RootLayout.Controls.Add(Me.TableLayoutPanel1, 0, 1)
        Me.RootLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootLayout.Location = New System.Drawing.Point(3, 16)
        Me.RootLayout.Name = "RootLayout"
        Me.RootLayout.RowCount = 4
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.RootLayout.Size = New System.Drawing.Size(664, 360)
        Me.RootLayout.TabIndex = 0
        '
        'DomainsList
        '
        Me.DomainsList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.DomainNameColumn, Me.HostNameColumn, Me.SSLColumn})
        Me.DomainsList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DomainsList.FullRowSelect = True
        Me.DomainsList.Location = New System.Drawing.Point(3, 82)
        Me.DomainsList.Name = "DomainsList"
        Me.DomainsList.Size = New System.Drawing.Size(658, 245)
        Me.DomainsList.TabIndex = 1
        Me.DomainsList.UseCompatibleStateImageBehavior = False
        Me.DomainsList.View = System.Windows.Forms.View.Details
        '
        'DomainNameColumn
        '
        Me.DomainNameColumn.Text = "Mail Domain Name"
        Me.DomainNameColumn.Width = 200
        '
        'HostNameColumn
        '
        Me.HostNameColumn.Text = "Autodiscover Host Name"
        Me.HostNameColumn.Width = 200
        '
        'SSLColumn
        '
        Me.SSLColumn.Text = "SSL"
        Me.SSLColumn.Width = 80
        '
        'ExplanationLabel
        '
        Me.ExplanationLabel.AutoSize = True
        Me.ExplanationLabel.Location = New System.Drawing.Point(3, 0)
        Me.ExplanationLabel.Name = "ExplanationLabel"
        Me.ExplanationLabel.Size = New System.Drawing.Size(658, 60)
        Me.ExplanationLabel.TabIndex = 0
        Me.ExplanationLabel.Text = resources.GetString("ExplanationLabel.Text")
        '
        'ButtonsLayout
        '
        Me.ButtonsLayout.Controls.Add(Me.ConfigureSelectedDomainsButton)
        Me.ButtonsLayout.Controls.Add(Me.AutoConfigureMailDomainButton)
        Me.ButtonsLayout.Controls.Add(Me.LaunchWizardButton)
        Me.ButtonsLayout.Controls.Add(Me.RefreshDomainsButton)
        Me.ButtonsLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonsLayout.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.ButtonsLayout.Location = New System.Drawing.Point(0, 330)
        Me.ButtonsLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonsLayout.Name = "ButtonsLayout"
        Me.ButtonsLayout.Size = New System.Drawing.Size(664, 30)
        Me.ButtonsLayout.TabIndex = 2
        '
        'ConfigureSelectedDomainsButton
        '
        Me.ConfigureSelectedDomainsButton.Location = New System.Drawing.Point(536, 3)
        Me.ConfigureSelectedDomainsButton.Name = "ConfigureSelectedDomainsButton"
        Me.ConfigureSelectedDomainsButton.Size = New System.Drawing.Size(125, 23)
        Me.ConfigureSelectedDomainsButton.TabIndex = 0
        Me.ConfigureSelectedDomainsButton.Text = "Configure DNS..."
        Me.ConfigureSelectedDomainsButton.UseVisualStyleBackColor = True
        '
        'AutoConfigureMailDomainButton
        '
        Me.AutoConfigureMailDomainButton.Location = New System.Drawing.Point(405, 3)
        Me.AutoConfigureMailDomainButton.Name = "AutoConfigureMailDomainButton"
        Me.AutoConfigureMailDomainButton.Size = New System.Drawing.Size(125, 23)
        Me.AutoConfigureMailDomainButton.TabIndex = 2
        Me.AutoConfigureMailDomainButton.Text = "Auto Configure"
        Me.AutoConfigureMailDomainButton.UseVisualStyleBackColor = True
        '
        'RefreshDomainsButton
        '
        Me.RefreshDomainsButton.Location = New System.Drawing.Point(143, 3)
        Me.RefreshDomainsButton.Name = "RefreshDomainsButton"
        Me.RefreshDomainsButton.Size = New System.Drawing.Size(125, 23)
        Me.RefreshDomainsButton.TabIndex = 1
        Me.RefreshDomainsButton.Text = "Refresh"
        Me.RefreshDomainsButton.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.61181!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 84.38818!))
        Me.TableLayoutPanel1.Controls.Add(Me.DNSServerText, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDNSServer, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 63)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 13.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(474, 13)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'DNSServerText
        '
        Me.DNSServerText.AutoSize = True
        Me.DNSServerText.Location = New System.Drawing.Point(76, 0)
        Me.DNSServerText.Name = "DNSServerText"
        Me.DNSServerText.Size = New System.Drawing.Size(0, 13)
        Me.DNSServerText.TabIndex = 1
        '
        'lblDNSServer
        '
        Me.lblDNSServer.AutoSize = True
        Me.lblDNSServer.Location = New System.Drawing.Point(3, 0)
        Me.lblDNSServer.Name = "lblDNSServer"
        Me.lblDNSServer.Size = New System.Drawing.Size(67, 13)
        Me.lblDNSServer.TabIndex = 0
        Me.lblDNSServer.Text = "DNS Server:"
        '
        'LaunchWizardButton
        '
        Me.LaunchWizardButton.Location = New System.Drawing.Point(274, 3)
        Me.LaunchWizardButton.Name = "LaunchWizardButton"
        Me.LaunchWizardButton.Size = New System.Drawing.Size(125, 23)
        Me.LaunchWizardButton.TabIndex = 3
        Me.LaunchWizardButton.Text = "Configuration Wizard..."
        Me.LaunchWizardButton.UseVisualStyleBackColor = True
        '
        'DnsConfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DnsConfigurationContainer)
        Me.Name = "DnsConfiguration"
        Me.Size = New System.Drawing.Size(670, 379)
        Me.DnsConfigurationContainer.ResumeLayout(False)
        Me.RootLayout.ResumeLayout(False)
        Me.RootLayout.PerformLayout()
        Me.ButtonsLayout.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DnsConfigurationContainer As System.Windows.Forms.GroupBox
    Friend WithEvents RootLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ExplanationLabel As System.Windows.Forms.Label
    Friend WithEvents DomainsList As System.Windows.Forms.ListView
    Friend WithEvents DomainNameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents HostNameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents SSLColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ButtonsLayout As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ConfigureSelectedDomainsButton As System.Windows.Forms.Button
    Friend WithEvents RefreshDomainsButton As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDNSServer As System.Windows.Forms.Label
    Friend WithEvents DNSServerText As System.Windows.Forms.Label
    Friend WithEvents AutoConfigureMailDomainButton As System.Windows.Forms.Button
    Friend WithEvents LaunchWizardButton As System.Windows.Forms.Button

End Class
