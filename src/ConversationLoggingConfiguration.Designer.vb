<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConversationLoggingConfiguration
    Inherits AdvancedConfigurationSection

    'Control overrides dispose to clean up the component list.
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
        Me.ConversationLoggingConfigurationContainer = New System.Windows.Forms.GroupBox()
        Me.TopLevelTableLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.OutputPathLabel = New System.Windows.Forms.Label()
        Me.OutputPath = New System.Windows.Forms.TextBox()
        Me.ClearLogsButton = New System.Windows.Forms.Button()
        Me.ExplanationLabel = New System.Windows.Forms.Label()
        Me.FilteringLabel = New System.Windows.Forms.Label()
        Me.FilteringMode = New System.Windows.Forms.ComboBox()
        Me.FilterText = New System.Windows.Forms.TextBox()
        Me.ActiveSyncLoggingEnabled = New System.Windows.Forms.CheckBox()
        Me.EnableLabel = New System.Windows.Forms.Label()
        Me.AutoDiscoverLoggingEnabled = New System.Windows.Forms.CheckBox()
        Me.ConversationLoggingConfigurationContainer.SuspendLayout()
        Me.TopLevelTableLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'ConversationLoggingConfigurationContainer
        '
        Me.ConversationLoggingConfigurationContainer.AutoSize = True
        Me.ConversationLoggingConfigurationContainer.Controls.Add(Me.TopLevelTableLayout)
        Me.ConversationLoggingConfigurationContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConversationLoggingConfigurationContainer.Location = New System.Drawing.Point(0, 0)
        Me.ConversationLoggingConfigurationContainer.Name = "ConversationLoggingConfigurationContainer"
        Me.ConversationLoggingConfigurationContainer.Size = New System.Drawing.Size(674, 131)
        Me.ConversationLoggingConfigurationContainer.TabIndex = 0
        Me.ConversationLoggingConfigurationContainer.TabStop = False
        Me.ConversationLoggingConfigurationContainer.Text = "Conversation Logging"
        '
        'TopLevelTableLayout
        '
        Me.TopLevelTableLayout.ColumnCount = 4
        Me.TopLevelTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TopLevelTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TopLevelTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TopLevelTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TopLevelTableLayout.Controls.Add(Me.OutputPathLabel, 0, 2)
        Me.TopLevelTableLayout.Controls.Add(Me.OutputPath, 1, 2)
        Me.TopLevelTableLayout.Controls.Add(Me.ClearLogsButton, 3, 2)
        Me.TopLevelTableLayout.Controls.Add(Me.ExplanationLabel, 0, 0)
        Me.TopLevelTableLayout.Controls.Add(Me.FilteringLabel, 0, 3)
        Me.TopLevelTableLayout.Controls.Add(Me.FilteringMode, 1, 3)
        Me.TopLevelTableLayout.Controls.Add(Me.FilterText, 2, 3)
        Me.TopLevelTableLayout.Controls.Add(Me.ActiveSyncLoggingEnabled, 1, 1)
        Me.TopLevelTableLayout.Controls.Add(Me.EnableLabel, 0, 1)
        Me.TopLevelTableLayout.Controls.Add(Me.AutoDiscoverLoggingEnabled, 2, 1)
        Me.TopLevelTableLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TopLevelTableLayout.Location = New System.Drawing.Point(3, 16)
        Me.TopLevelTableLayout.Name = "TopLevelTableLayout"
        Me.TopLevelTableLayout.RowCount = 5
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TopLevelTableLayout.Size = New System.Drawing.Size(668, 112)
        Me.TopLevelTableLayout.TabIndex = 4
        '
        'OutputPathLabel
        '
        Me.OutputPathLabel.Dock = System.Windows.Forms.DockStyle.Left
        Me.OutputPathLabel.Location = New System.Drawing.Point(3, 53)
        Me.OutputPathLabel.Name = "OutputPathLabel"
        Me.OutputPathLabel.Size = New System.Drawing.Size(74, 26)
        Me.OutputPathLabel.TabIndex = 1
        Me.OutputPathLabel.Text = "Output Path:"
        Me.OutputPathLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutputPath
        '
        Me.TopLevelTableLayout.SetColumnSpan(Me.OutputPath, 2)
        Me.OutputPath.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OutputPath.Location = New System.Drawing.Point(109, 56)
        Me.OutputPath.Name = "OutputPath"
        Me.OutputPath.Size = New System.Drawing.Size(476, 20)
        Me.OutputPath.TabIndex = 2
        '
        'ClearLogsButton
        '
        Me.ClearLogsButton.Dock = System.Windows.Forms.DockStyle.Top
        Me.ClearLogsButton.Location = New System.Drawing.Point(589, 54)
        Me.ClearLogsButton.Margin = New System.Windows.Forms.Padding(1)
        Me.ClearLogsButton.Name = "ClearLogsButton"
        Me.ClearLogsButton.Size = New System.Drawing.Size(78, 23)
        Me.ClearLogsButton.TabIndex = 3
        Me.ClearLogsButton.Text = "Clear Logs"
        Me.ClearLogsButton.UseVisualStyleBackColor = True
        '
        'ExplanationLabel
        '
        Me.TopLevelTableLayout.SetColumnSpan(Me.ExplanationLabel, 4)
        Me.ExplanationLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExplanationLabel.Location = New System.Drawing.Point(3, 0)
        Me.ExplanationLabel.Name = "ExplanationLabel"
        Me.ExplanationLabel.Size = New System.Drawing.Size(662, 30)
        Me.ExplanationLabel.TabIndex = 4
        Me.ExplanationLabel.Text = "Conversation logging may be useful for diagnosing technical device issues. This s" & _
            "hould be disabled for general use, and only enabled as requested by a CylaTia" & _
            " technician."
        '
        'FilteringLabel
        '
        Me.FilteringLabel.Dock = System.Windows.Forms.DockStyle.Left
        Me.FilteringLabel.Location = New System.Drawing.Point(3, 79)
        Me.FilteringLabel.Name = "FilteringLabel"
        Me.FilteringLabel.Size = New System.Drawing.Size(74, 27)
        Me.FilteringLabel.TabIndex = 5
        Me.FilteringLabel.Text = "Filtering:"
        Me.FilteringLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FilteringMode
        '
        Me.FilteringMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilteringMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FilteringMode.FormattingEnabled = True
        Me.FilteringMode.Items.AddRange(New Object() {"None", "Device Identifier", "Mailbox", "Postoffice", "Login"})
        Me.FilteringMode.Location = New System.Drawing.Point(109, 82)
        Me.FilteringMode.Name = "FilteringMode"
        Me.FilteringMode.Size = New System.Drawing.Size(194, 21)
        Me.FilteringMode.TabIndex = 6
        '
        'FilterText
        '
        Me.FilterText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilterText.Location = New System.Drawing.Point(309, 82)
        Me.FilterText.Name = "FilterText"
        Me.FilterText.Size = New System.Drawing.Size(276, 20)
        Me.FilterText.TabIndex = 7
        '
        'ActiveSyncLoggingEnabled
        '
        Me.ActiveSyncLoggingEnabled.AutoSize = True
        Me.ActiveSyncLoggingEnabled.Location = New System.Drawing.Point(112, 33)
        Me.ActiveSyncLoggingEnabled.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.ActiveSyncLoggingEnabled.Name = "ActiveSyncLoggingEnabled"
        Me.ActiveSyncLoggingEnabled.Size = New System.Drawing.Size(80, 17)
        Me.ActiveSyncLoggingEnabled.TabIndex = 0
        Me.ActiveSyncLoggingEnabled.Text = "ActiveSync"
        Me.ActiveSyncLoggingEnabled.UseVisualStyleBackColor = True
        '
        'EnableLabel
        '
        Me.EnableLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EnableLabel.Location = New System.Drawing.Point(3, 30)
        Me.EnableLabel.Name = "EnableLabel"
        Me.EnableLabel.Size = New System.Drawing.Size(100, 23)
        Me.EnableLabel.TabIndex = 8
        Me.EnableLabel.Text = "Enable for:"
        Me.EnableLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AutoDiscoverLoggingEnabled
        '
        Me.AutoDiscoverLoggingEnabled.AutoSize = True
        Me.AutoDiscoverLoggingEnabled.Location = New System.Drawing.Point(309, 33)
        Me.AutoDiscoverLoggingEnabled.Name = "AutoDiscoverLoggingEnabled"
        Me.AutoDiscoverLoggingEnabled.Size = New System.Drawing.Size(90, 17)
        Me.AutoDiscoverLoggingEnabled.TabIndex = 9
        Me.AutoDiscoverLoggingEnabled.Text = "AutoDiscover"
        Me.AutoDiscoverLoggingEnabled.UseVisualStyleBackColor = True
        '
        'ConversationLoggingConfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ConversationLoggingConfigurationContainer)
        Me.Name = "ConversationLoggingConfiguration"
        Me.Size = New System.Drawing.Size(674, 131)
        Me.ConversationLoggingConfigurationContainer.ResumeLayout(False)
        Me.TopLevelTableLayout.ResumeLayout(False)
        Me.TopLevelTableLayout.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ConversationLoggingConfigurationContainer As System.Windows.Forms.GroupBox
    Friend WithEvents OutputPath As System.Windows.Forms.TextBox
    Friend WithEvents OutputPathLabel As System.Windows.Forms.Label
    Friend WithEvents ActiveSyncLoggingEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents ClearLogsButton As System.Windows.Forms.Button
    Friend WithEvents TopLevelTableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ExplanationLabel As System.Windows.Forms.Label
    Friend WithEvents FilteringLabel As System.Windows.Forms.Label
    Friend WithEvents FilteringMode As System.Windows.Forms.ComboBox
    Friend WithEvents FilterText As System.Windows.Forms.TextBox
    Friend WithEvents EnableLabel As System.Windows.Forms.Label
    Friend WithEvents AutoDiscoverLoggingEnabled As System.Windows.Forms.CheckBox

End Class
