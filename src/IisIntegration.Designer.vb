<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IisIntegration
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
        Me.IisIntegrationContainer = New System.Windows.Forms.GroupBox()
        Me.RootLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ExplanationLabel = New System.Windows.Forms.Label()
        Me.WebSitesList = New System.Windows.Forms.ListView()
        Me.SiteNameColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SSLColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ActiveSyncColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.AutoDiscoverColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ButtonsLayout = New System.Windows.Forms.FlowLayoutPanel()
        Me.UninstallAutoDiscoverButton = New System.Windows.Forms.Button()
        Me.InstallAutoDiscoverButton = New System.Windows.Forms.Button()
        Me.UninstallActiveSyncButton = New System.Windows.Forms.Button()
        Me.InstallActiveSyncButton = New System.Windows.Forms.Button()
        Me.ShowNonSSLSitesCheckbox = New System.Windows.Forms.CheckBox()
        Me.IisIntegrationContainer.SuspendLayout()
        Me.RootLayout.SuspendLayout()
        Me.ButtonsLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'IisIntegrationContainer
        '
        Me.IisIntegrationContainer.Controls.Add(Me.RootLayout)
        Me.IisIntegrationContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IisIntegrationContainer.Location = New System.Drawing.Point(0, 0)
        Me.IisIntegrationContainer.Name = "IisIntegrationContainer"
        Me.IisIntegrationContainer.Size = New System.Drawing.Size(711, 483)
        Me.IisIntegrationContainer.TabIndex = 0
        Me.IisIntegrationContainer.TabStop = False
        Me.IisIntegrationContainer.Text = "IIS Integration"
        '
        'RootLayout
        '
        Me.RootLayout.ColumnCount = 1
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.Controls.Add(Me.ExplanationLabel, 0, 0)
        Me.RootLayout.Controls.Add(Me.WebSitesList, 0, 2)
        Me.RootLayout.Controls.Add(Me.ButtonsLayout, 0, 3)
        Me.RootLayout.Controls.Add(Me.ShowNonSSLSitesCheckbox, 0, 1)
        Me.RootLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootLayout.Location = New System.Drawing.Point(3, 16)
        Me.RootLayout.Name = "RootLayout"
        Me.RootLayout.RowCount = 4
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.RootLayout.Size = New System.Drawing.Size(705, 464)
        Me.RootLayout.TabIndex = 0
        '
        'ExplanationLabel
        '
        Me.ExplanationLabel.AutoSize = True
        Me.ExplanationLabel.Location = New System.Drawing.Point(3, 0)
        Me.ExplanationLabel.Name = "ExplanationLabel"
        Me.ExplanationLabel.Size = New System.Drawing.Size(665, 26)
        Me.ExplanationLabel.TabIndex = 0
        Me.ExplanationLabel.Text = "The list below indicates the web sites that are available under IIS. Select a sit" & _
            "e from the list and use the buttons below it to install or uninstall ActiveSync " & _
            "components."
        '
        'WebSitesList
        '
        Me.WebSitesList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.SiteNameColumn, Me.SSLColumn, Me.ActiveSyncColumn, Me.AutoDiscoverColumn})
        Me.WebSitesList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebSitesList.FullRowSelect = True
        Me.WebSitesList.HideSelection = False
        Me.WebSitesList.Location = New System.Drawing.Point(3, 57)
        Me.WebSitesList.MultiSelect = False
        Me.WebSitesList.Name = "WebSitesList"
        Me.WebSitesList.Size = New System.Drawing.Size(699, 374)
        Me.WebSitesList.TabIndex = 1
        Me.WebSitesList.UseCompatibleStateImageBehavior = False
        Me.WebSitesList.View = System.Windows.Forms.View.Details
        '
        'SiteNameColumn
        '
        Me.SiteNameColumn.Text = "Site Name"
        Me.SiteNameColumn.Width = 200
        '
        'SSLColumn
        '
        Me.SSLColumn.Text = "SSL Host"
        Me.SSLColumn.Width = 200
        '
        'ActiveSyncColumn
        '
        Me.ActiveSyncColumn.Text = "ActiveSync"
        Me.ActiveSyncColumn.Width = 80
        '
        'AutoDiscoverColumn
        '
        Me.AutoDiscoverColumn.Text = "AutoDiscover"
        Me.AutoDiscoverColumn.Width = 80
        '
        'ButtonsLayout
        '
        Me.ButtonsLayout.Controls.Add(Me.UninstallAutoDiscoverButton)
        Me.ButtonsLayout.Controls.Add(Me.InstallAutoDiscoverButton)
        Me.ButtonsLayout.Controls.Add(Me.UninstallActiveSyncButton)
        Me.ButtonsLayout.Controls.Add(Me.InstallActiveSyncButton)
        Me.ButtonsLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonsLayout.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.ButtonsLayout.Location = New System.Drawing.Point(0, 434)
        Me.ButtonsLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonsLayout.Name = "ButtonsLayout"
        Me.ButtonsLayout.Size = New System.Drawing.Size(705, 30)
        Me.ButtonsLayout.TabIndex = 2
        '
        'UninstallAutoDiscoverButton
        '
        Me.UninstallAutoDiscoverButton.Location = New System.Drawing.Point(562, 3)
        Me.UninstallAutoDiscoverButton.Name = "UninstallAutoDiscoverButton"
        Me.UninstallAutoDiscoverButton.Size = New System.Drawing.Size(140, 23)
        Me.UninstallAutoDiscoverButton.TabIndex = 0
        Me.UninstallAutoDiscoverButton.Text = "Uninstall AutoDiscover"
        Me.UninstallAutoDiscoverButton.UseVisualStyleBackColor = True
        Me.UninstallAutoDiscoverButton.Visible = False
        '
        'InstallAutoDiscoverButton
        '
        Me.InstallAutoDiscoverButton.Enabled = False
        Me.InstallAutoDiscoverButton.Location = New System.Drawing.Point(416, 3)
        Me.InstallAutoDiscoverButton.Name = "InstallAutoDiscoverButton"
        Me.InstallAutoDiscoverButton.Size = New System.Drawing.Size(140, 23)
        Me.InstallAutoDiscoverButton.TabIndex = 1
        Me.InstallAutoDiscoverButton.Text = "Install AutoDiscover"
        Me.InstallAutoDiscoverButton.UseVisualStyleBackColor = True
        '
        'UninstallActiveSyncButton
        '
        Me.UninstallActiveSyncButton.Location = New System.Drawing.Point(270, 3)
        Me.UninstallActiveSyncButton.Name = "UninstallActiveSyncButton"
        Me.UninstallActiveSyncButton.Size = New System.Drawing.Size(140, 23)
        Me.UninstallActiveSyncButton.TabIndex = 2
        Me.UninstallActiveSyncButton.Text = "Uninstall ActiveSync"
        Me.UninstallActiveSyncButton.UseVisualStyleBackColor = True
        Me.UninstallActiveSyncButton.Visible = False
        '
        'InstallActiveSyncButton
        '
        Me.InstallActiveSyncButton.Enabled = False
        Me.InstallActiveSyncButton.Location = New System.Drawing.Point(124, 3)
        Me.InstallActiveSyncButton.Name = "InstallActiveSyncButton"
        Me.InstallActiveSyncButton.Size = New System.Drawing.Size(140, 23)
        Me.InstallActiveSyncButton.TabIndex = 3
        Me.InstallActiveSyncButton.Text = "Install ActiveSync"
        Me.InstallActiveSyncButton.UseVisualStyleBackColor = True
        '
        'ShowNonSSLSitesCheckbox
        '
        Me.ShowNonSSLSitesCheckbox.AutoSize = True
        Me.ShowNonSSLSitesCheckbox.Location = New System.Drawing.Point(3, 33)
        Me.ShowNonSSLSitesCheckbox.Name = "ShowNonSSLSitesCheckbox"
        Me.ShowNonSSLSitesCheckbox.Size = New System.Drawing.Size(458, 17)
        Me.ShowNonSSLSitesCheckbox.TabIndex = 3
        Me.ShowNonSSLSitesCheckbox.Text = "Show sites without SSL support (deploying on a site without SSL is strongly advis" & _
            "ed against)"
        Me.ShowNonSSLSitesCheckbox.UseVisualStyleBackColor = True
        '
        'IisIntegration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.IisIntegrationContainer)
        Me.Name = "IisIntegration"
        Me.Size = New System.Drawing.Size(711, 483)
        Me.IisIntegrationContainer.ResumeLayout(False)
        Me.RootLayout.ResumeLayout(False)
        Me.RootLayout.PerformLayout()
        Me.ButtonsLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents IisIntegrationContainer As System.Windows.Forms.GroupBox
    Friend WithEvents RootLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ExplanationLabel As System.Windows.Forms.Label
    Friend WithEvents WebSitesList As System.Windows.Forms.ListView
    Friend WithEvents SiteNameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents SSLColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ActiveSyncColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents AutoDiscoverColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ButtonsLayout As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents UninstallAutoDiscoverButton As System.Windows.Forms.Button
    Friend WithEvents InstallAutoDiscoverButton As System.Windows.Forms.Button
    Friend WithEvents UninstallActiveSyncButton As System.Windows.Forms.Button
    Friend WithEvents InstallActiveSyncButton As System.Windows.Forms.Button
    Friend WithEvents ShowNonSSLSitesCheckbox As System.Windows.Forms.CheckBox

End Class
