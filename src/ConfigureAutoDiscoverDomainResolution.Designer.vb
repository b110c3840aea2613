<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigureAutoDiscoverDomainResolution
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConfigureAutoDiscoverDomainResolution))
        Me.RootGroupBox = New System.Windows.Forms.GroupBox
        Me.RootLayout = New System.Windows.Forms.TableLayoutPanel
        Me.ExplanationLabel = New System.Windows.Forms.Label
        Me.MailDomainsLabel = New System.Windows.Forms.Label
        Me.MailDomainsDisplay = New System.Windows.Forms.Label
        Me.AutoDiscoverHostLabel = New System.Windows.Forms.Label
        Me.AutoDiscoverHostTextBox = New System.Windows.Forms.TextBox
        Me.AutoDiscoverHostUsesSSLCheckbox = New System.Windows.Forms.CheckBox
        Me.RootGroupBox.SuspendLayout()
        Me.RootLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'RootGroupBox
        '
        Me.RootGroupBox.Controls.Add(Me.RootLayout)
        Me.RootGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootGroupBox.Location = New System.Drawing.Point(0, 0)
        Me.RootGroupBox.Name = "RootGroupBox"
        Me.RootGroupBox.Size = New System.Drawing.Size(477, 262)
        Me.RootGroupBox.TabIndex = 0
        Me.RootGroupBox.TabStop = False
        Me.RootGroupBox.Text = "Configure AutoDiscover Domain Resolution"
        '
        'RootLayout
        '
        Me.RootLayout.ColumnCount = 2
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.Controls.Add(Me.ExplanationLabel, 0, 0)
        Me.RootLayout.Controls.Add(Me.MailDomainsLabel, 0, 1)
        Me.RootLayout.Controls.Add(Me.MailDomainsDisplay, 1, 1)
        Me.RootLayout.Controls.Add(Me.AutoDiscoverHostLabel, 0, 2)
        Me.RootLayout.Controls.Add(Me.AutoDiscoverHostTextBox, 1, 2)
        Me.RootLayout.Controls.Add(Me.AutoDiscoverHostUsesSSLCheckbox, 1, 3)
        Me.RootLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootLayout.Location = New System.Drawing.Point(3, 16)
        Me.RootLayout.Name = "RootLayout"
        Me.RootLayout.RowCount = 4
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.Size = New System.Drawing.Size(471, 243)
        Me.RootLayout.TabIndex = 0
        '
        'ExplanationLabel
        '
        Me.ExplanationLabel.AutoSize = True
        Me.RootLayout.SetColumnSpan(Me.ExplanationLabel, 2)
        Me.ExplanationLabel.Location = New System.Drawing.Point(3, 0)
        Me.ExplanationLabel.Name = "ExplanationLabel"
        Me.ExplanationLabel.Size = New System.Drawing.Size(445, 39)
        Me.ExplanationLabel.TabIndex = 0
        Me.ExplanationLabel.Text = resources.GetString("ExplanationLabel.Text")
        '
        'MailDomainsLabel
        '
        Me.MailDomainsLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MailDomainsLabel.Location = New System.Drawing.Point(3, 40)
        Me.MailDomainsLabel.Name = "MailDomainsLabel"
        Me.MailDomainsLabel.Size = New System.Drawing.Size(134, 24)
        Me.MailDomainsLabel.TabIndex = 1
        Me.MailDomainsLabel.Text = "Mail Domains:"
        Me.MailDomainsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MailDomainsDisplay
        '
        Me.MailDomainsDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MailDomainsDisplay.Location = New System.Drawing.Point(143, 40)
        Me.MailDomainsDisplay.Name = "MailDomainsDisplay"
        Me.MailDomainsDisplay.Size = New System.Drawing.Size(325, 24)
        Me.MailDomainsDisplay.TabIndex = 2
        Me.MailDomainsDisplay.Text = "example.com"
        Me.MailDomainsDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AutoDiscoverHostLabel
        '
        Me.AutoDiscoverHostLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AutoDiscoverHostLabel.Location = New System.Drawing.Point(3, 64)
        Me.AutoDiscoverHostLabel.Name = "AutoDiscoverHostLabel"
        Me.AutoDiscoverHostLabel.Size = New System.Drawing.Size(134, 24)
        Me.AutoDiscoverHostLabel.TabIndex = 3
        Me.AutoDiscoverHostLabel.Text = "AutoDiscover Host Name:"
        Me.AutoDiscoverHostLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AutoDiscoverHostTextBox
        '
        Me.AutoDiscoverHostTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AutoDiscoverHostTextBox.Location = New System.Drawing.Point(143, 67)
        Me.AutoDiscoverHostTextBox.Name = "AutoDiscoverHostTextBox"
        Me.AutoDiscoverHostTextBox.Size = New System.Drawing.Size(325, 20)
        Me.AutoDiscoverHostTextBox.TabIndex = 4
        '
        'AutoDiscoverHostUsesSSLCheckbox
        '
        Me.AutoDiscoverHostUsesSSLCheckbox.AutoSize = True
        Me.AutoDiscoverHostUsesSSLCheckbox.Location = New System.Drawing.Point(143, 91)
        Me.AutoDiscoverHostUsesSSLCheckbox.Name = "AutoDiscoverHostUsesSSLCheckbox"
        Me.AutoDiscoverHostUsesSSLCheckbox.Size = New System.Drawing.Size(73, 17)
        Me.AutoDiscoverHostUsesSSLCheckbox.TabIndex = 5
        Me.AutoDiscoverHostUsesSSLCheckbox.Text = "Uses SSL"
        Me.AutoDiscoverHostUsesSSLCheckbox.UseVisualStyleBackColor = True
        '
        'ConfigureAutoDiscoverDomainResolution
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RootGroupBox)
        Me.Name = "ConfigureAutoDiscoverDomainResolution"
        Me.Size = New System.Drawing.Size(477, 262)
        Me.RootGroupBox.ResumeLayout(False)
        Me.RootLayout.ResumeLayout(False)
        Me.RootLayout.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RootGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RootLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ExplanationLabel As System.Windows.Forms.Label
    Friend WithEvents MailDomainsLabel As System.Windows.Forms.Label
    Friend WithEvents MailDomainsDisplay As System.Windows.Forms.Label
    Friend WithEvents AutoDiscoverHostLabel As System.Windows.Forms.Label
    Friend WithEvents AutoDiscoverHostTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AutoDiscoverHostUsesSSLCheckbox As System.Windows.Forms.CheckBox

End Class
