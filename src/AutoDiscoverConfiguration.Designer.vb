<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AutoDiscoverConfiguration
    Inherits AdvancedConfigurationSection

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutoDiscoverConfiguration))
        Me.AutoDiscoverConfigurationContainer = New System.Windows.Forms.GroupBox
        Me.TopLevelTableLayout = New System.Windows.Forms.TableLayoutPanel
        Me.AutoDiscoverEnabledCheckbox = New System.Windows.Forms.CheckBox
        Me.ExampleUrl = New System.Windows.Forms.Label
        Me.ReportSSL = New System.Windows.Forms.CheckBox
        Me.ExampleURLLabel = New System.Windows.Forms.Label
        Me.ExampleUrlLayout = New System.Windows.Forms.TableLayoutPanel
        Me.DomainReportingModeLabel = New System.Windows.Forms.Label
        Me.DomainValue = New System.Windows.Forms.TextBox
        Me.DomainReportingMode = New System.Windows.Forms.ComboBox
        Me.ExplanationLabel = New System.Windows.Forms.Label
        Me.LaunchWizardButton = New System.Windows.Forms.Button
        Me.AdditionalExplanationLabel = New System.Windows.Forms.Label
        Me.AutoDiscoverConfigurationContainer.SuspendLayout()
        Me.TopLevelTableLayout.SuspendLayout()
        Me.ExampleUrlLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'AutoDiscoverConfigurationContainer
        '
        Me.AutoDiscoverConfigurationContainer.Controls.Add(Me.TopLevelTableLayout)
        Me.AutoDiscoverConfigurationContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AutoDiscoverConfigurationContainer.Location = New System.Drawing.Point(0, 0)
        Me.AutoDiscoverConfigurationContainer.Name = "AutoDiscoverConfigurationContainer"
        Me.AutoDiscoverConfigurationContainer.Size = New System.Drawing.Size(671, 297)
        Me.AutoDiscoverConfigurationContainer.TabIndex = 0
        Me.AutoDiscoverConfigurationContainer.TabStop = False
        Me.AutoDiscoverConfigurationContainer.Text = "Default AutoDiscover Settings"
        '
        'TopLevelTableLayout
        '
        Me.TopLevelTableLayout.ColumnCount = 1
        Me.TopLevelTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TopLevelTableLayout.Controls.Add(Me.AutoDiscoverEnabledCheckbox, 0, 4)
        Me.TopLevelTableLayout.Controls.Add(Me.ExampleUrl, 0, 8)
        Me.TopLevelTableLayout.Controls.Add(Me.ReportSSL, 0, 5)
        Me.TopLevelTableLayout.Controls.Add(Me.ExampleURLLabel, 0, 7)
        Me.TopLevelTableLayout.Controls.Add(Me.ExampleUrlLayout, 0, 6)
        Me.TopLevelTableLayout.Controls.Add(Me.ExplanationLabel, 0, 0)
        Me.TopLevelTableLayout.Controls.Add(Me.LaunchWizardButton, 0, 1)
        Me.TopLevelTableLayout.Controls.Add(Me.AdditionalExplanationLabel, 0, 2)
        Me.TopLevelTableLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TopLevelTableLayout.Location = New System.Drawing.Point(3, 16)
        Me.TopLevelTableLayout.Name = "TopLevelTableLayout"
        Me.TopLevelTableLayout.RowCount = 10
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TopLevelTableLayout.Size = New System.Drawing.Size(665, 278)
        Me.TopLevelTableLayout.TabIndex = 7
        '
        'AutoDiscoverEnabledCheckbox
        '
        Me.AutoDiscoverEnabledCheckbox.AutoSize = True
        Me.AutoDiscoverEnabledCheckbox.Location = New System.Drawing.Point(6, 157)
        Me.AutoDiscoverEnabledCheckbox.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.AutoDiscoverEnabledCheckbox.Name = "AutoDiscoverEnabledCheckbox"
        Me.AutoDiscoverEnabledCheckbox.Size = New System.Drawing.Size(65, 17)
        Me.AutoDiscoverEnabledCheckbox.TabIndex = 6
        Me.AutoDiscoverEnabledCheckbox.Text = "Enabled"
        Me.AutoDiscoverEnabledCheckbox.UseVisualStyleBackColor = True
        '
        'ExampleUrl
        '
        Me.ExampleUrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExampleUrl.Location = New System.Drawing.Point(3, 248)
        Me.ExampleUrl.Name = "ExampleUrl"
        Me.ExampleUrl.Size = New System.Drawing.Size(659, 20)
        Me.ExampleUrl.TabIndex = 5
        Me.ExampleUrl.Text = "http://example.com/Microsoft-Server-ActiveSync"
        '
        'ReportSSL
        '
        Me.ReportSSL.AutoSize = True
        Me.ReportSSL.Location = New System.Drawing.Point(6, 180)
        Me.ReportSSL.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.ReportSSL.Name = "ReportSSL"
        Me.ReportSSL.Size = New System.Drawing.Size(81, 17)
        Me.ReportSSL.TabIndex = 0
        Me.ReportSSL.Text = "Report SSL"
        Me.ReportSSL.UseVisualStyleBackColor = True
        '
        'ExampleURLLabel
        '
        Me.ExampleURLLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExampleURLLabel.Location = New System.Drawing.Point(5, 229)
        Me.ExampleURLLabel.Margin = New System.Windows.Forms.Padding(5)
        Me.ExampleURLLabel.Name = "ExampleURLLabel"
        Me.ExampleURLLabel.Size = New System.Drawing.Size(655, 14)
        Me.ExampleURLLabel.TabIndex = 4
        Me.ExampleURLLabel.Text = "AutoDiscover will report the following domain for user@example.com:"
        '
        'ExampleUrlLayout
        '
        Me.ExampleUrlLayout.ColumnCount = 3
        Me.ExampleUrlLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 135.0!))
        Me.ExampleUrlLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.ExampleUrlLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ExampleUrlLayout.Controls.Add(Me.DomainReportingModeLabel, 0, 0)
        Me.ExampleUrlLayout.Controls.Add(Me.DomainValue, 2, 0)
        Me.ExampleUrlLayout.Controls.Add(Me.DomainReportingMode, 1, 0)
        Me.ExampleUrlLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExampleUrlLayout.Location = New System.Drawing.Point(0, 200)
        Me.ExampleUrlLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.ExampleUrlLayout.Name = "ExampleUrlLayout"
        Me.ExampleUrlLayout.RowCount = 1
        Me.ExampleUrlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ExampleUrlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.ExampleUrlLayout.Size = New System.Drawing.Size(665, 24)
        Me.ExampleUrlLayout.TabIndex = 7
        '
        'DomainReportingModeLabel
        '
        Me.DomainReportingModeLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DomainReportingModeLabel.Location = New System.Drawing.Point(3, 0)
        Me.DomainReportingModeLabel.Name = "DomainReportingModeLabel"
        Me.DomainReportingModeLabel.Size = New System.Drawing.Size(129, 24)
        Me.DomainReportingModeLabel.TabIndex = 2
        Me.DomainReportingModeLabel.Text = "Domain Reporting Mode:"
        Me.DomainReportingModeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DomainValue
        '
        Me.DomainValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DomainValue.Location = New System.Drawing.Point(338, 3)
        Me.DomainValue.Name = "DomainValue"
        Me.DomainValue.Size = New System.Drawing.Size(324, 20)
        Me.DomainValue.TabIndex = 3
        '
        'DomainReportingMode
        '
        Me.DomainReportingMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DomainReportingMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DomainReportingMode.FormattingEnabled = True
        Me.DomainReportingMode.Items.AddRange(New Object() {"User email address domain", "Prefix user email address domain", "Fully specify domain"})
        Me.DomainReportingMode.Location = New System.Drawing.Point(138, 3)
        Me.DomainReportingMode.Name = "DomainReportingMode"
        Me.DomainReportingMode.Size = New System.Drawing.Size(194, 21)
        Me.DomainReportingMode.TabIndex = 1
        '
        'ExplanationLabel
        '
        Me.ExplanationLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExplanationLabel.AutoSize = True
        Me.ExplanationLabel.Location = New System.Drawing.Point(3, 0)
        Me.ExplanationLabel.Name = "ExplanationLabel"
        Me.ExplanationLabel.Size = New System.Drawing.Size(659, 65)
        Me.ExplanationLabel.TabIndex = 8
        Me.ExplanationLabel.Text = resources.GetString("ExplanationLabel.Text")
        '
        'LaunchWizardButton
        '
        Me.LaunchWizardButton.AutoSize = True
        Me.LaunchWizardButton.Location = New System.Drawing.Point(3, 75)
        Me.LaunchWizardButton.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
        Me.LaunchWizardButton.Name = "LaunchWizardButton"
        Me.LaunchWizardButton.Size = New System.Drawing.Size(220, 23)
        Me.LaunchWizardButton.TabIndex = 9
        Me.LaunchWizardButton.Text = "Launch ActiveSync Configuration Wizard..."
        Me.LaunchWizardButton.UseVisualStyleBackColor = True
        '
        'AdditionalExplanationLabel
        '
        Me.AdditionalExplanationLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AdditionalExplanationLabel.AutoSize = True
        Me.AdditionalExplanationLabel.Location = New System.Drawing.Point(3, 108)
        Me.AdditionalExplanationLabel.Name = "AdditionalExplanationLabel"
        Me.AdditionalExplanationLabel.Size = New System.Drawing.Size(659, 26)
        Me.AdditionalExplanationLabel.TabIndex = 10
        Me.AdditionalExplanationLabel.Text = resources.GetString("AdditionalExplanationLabel.Text")
        '
        'AutoDiscoverConfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.AutoDiscoverConfigurationContainer)
        Me.Name = "AutoDiscoverConfiguration"
        Me.Size = New System.Drawing.Size(671, 297)
        Me.AutoDiscoverConfigurationContainer.ResumeLayout(False)
        Me.TopLevelTableLayout.ResumeLayout(False)
        Me.TopLevelTableLayout.PerformLayout()
        Me.ExampleUrlLayout.ResumeLayout(False)
        Me.ExampleUrlLayout.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AutoDiscoverConfigurationContainer As System.Windows.Forms.GroupBox
    Friend WithEvents ReportSSL As System.Windows.Forms.CheckBox
    Friend WithEvents ExampleURLLabel As System.Windows.Forms.Label
    Friend WithEvents DomainValue As System.Windows.Forms.TextBox
    Friend WithEvents DomainReportingModeLabel As System.Windows.Forms.Label
    Friend WithEvents DomainReportingMode As System.Windows.Forms.ComboBox
    Friend WithEvents ExampleUrl As System.Windows.Forms.Label
    Friend WithEvents AutoDiscoverEnabledCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents TopLevelTableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ExampleUrlLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ExplanationLabel As System.Windows.Forms.Label
    Friend WithEvents LaunchWizardButton As System.Windows.Forms.Button
    Friend WithEvents AdditionalExplanationLabel As System.Windows.Forms.Label

End Class
