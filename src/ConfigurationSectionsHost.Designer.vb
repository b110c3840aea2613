<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigurationSectionsHost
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
        Me.AdvancedConfigurationLayout = New System.Windows.Forms.FlowLayoutPanel
        Me.TopLevelLayout = New System.Windows.Forms.TableLayoutPanel
        Me.ButtonsLayout = New System.Windows.Forms.FlowLayoutPanel
        Me.CancelButton = New System.Windows.Forms.Button
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.RestartServiceLabel = New System.Windows.Forms.Label
        Me.TopLevelLayout.SuspendLayout()
        Me.ButtonsLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'AdvancedConfigurationLayout
        '
        Me.AdvancedConfigurationLayout.AutoScroll = True
        Me.AdvancedConfigurationLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AdvancedConfigurationLayout.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.AdvancedConfigurationLayout.Location = New System.Drawing.Point(0, 0)
        Me.AdvancedConfigurationLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.AdvancedConfigurationLayout.Name = "AdvancedConfigurationLayout"
        Me.AdvancedConfigurationLayout.Size = New System.Drawing.Size(665, 418)
        Me.AdvancedConfigurationLayout.TabIndex = 0
        Me.AdvancedConfigurationLayout.WrapContents = False
        '
        'TopLevelLayout
        '
        Me.TopLevelLayout.ColumnCount = 1
        Me.TopLevelLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TopLevelLayout.Controls.Add(Me.AdvancedConfigurationLayout, 0, 0)
        Me.TopLevelLayout.Controls.Add(Me.ButtonsLayout, 0, 1)
        Me.TopLevelLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TopLevelLayout.Location = New System.Drawing.Point(0, 0)
        Me.TopLevelLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.TopLevelLayout.Name = "TopLevelLayout"
        Me.TopLevelLayout.RowCount = 2
        Me.TopLevelLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TopLevelLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TopLevelLayout.Size = New System.Drawing.Size(665, 448)
        Me.TopLevelLayout.TabIndex = 1
        '
        'ButtonsLayout
        '
        Me.ButtonsLayout.Controls.Add(Me.CancelButton)
        Me.ButtonsLayout.Controls.Add(Me.ApplyButton)
        Me.ButtonsLayout.Controls.Add(Me.RestartServiceLabel)
        Me.ButtonsLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonsLayout.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.ButtonsLayout.Location = New System.Drawing.Point(0, 418)
        Me.ButtonsLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonsLayout.Name = "ButtonsLayout"
        Me.ButtonsLayout.Size = New System.Drawing.Size(665, 30)
        Me.ButtonsLayout.TabIndex = 1
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(587, 3)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton.TabIndex = 0
        Me.CancelButton.Text = "Undo"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(506, 3)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(75, 23)
        Me.ApplyButton.TabIndex = 1
        Me.ApplyButton.Text = "Apply"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'RestartServiceLabel
        '
        Me.RestartServiceLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RestartServiceLabel.Location = New System.Drawing.Point(100, 0)
        Me.RestartServiceLabel.Name = "RestartServiceLabel"
        Me.RestartServiceLabel.Size = New System.Drawing.Size(400, 29)
        Me.RestartServiceLabel.TabIndex = 2
        Me.RestartServiceLabel.Text = "Your configuration changes have been applied. It may take up to a minute before " & _
            "they become effective."
        Me.RestartServiceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RestartServiceLabel.Visible = False
        '
        'ConfigurationSectionsHost
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TopLevelLayout)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ConfigurationSectionsHost"
        Me.Size = New System.Drawing.Size(665, 448)
        Me.TopLevelLayout.ResumeLayout(False)
        Me.ButtonsLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AdvancedConfigurationLayout As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TopLevelLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonsLayout As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents RestartServiceLabel As System.Windows.Forms.Label

End Class
