<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActiveSyncStatusConfiguration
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
        Me.ActiveSyncStatusConfigurationSectionTitledBorder = New System.Windows.Forms.GroupBox()
        Me.ActiveSyncEnabledCheckbox = New System.Windows.Forms.CheckBox()
        Me.ActiveSyncStatusConfigurationSectionTitledBorder.SuspendLayout()
        Me.SuspendLayout()
        '
        'ActiveSyncStatusConfigurationSectionTitledBorder
        '
        Me.ActiveSyncStatusConfigurationSectionTitledBorder.Controls.Add(Me.ActiveSyncEnabledCheckbox)
        Me.ActiveSyncStatusConfigurationSectionTitledBorder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ActiveSyncStatusConfigurationSectionTitledBorder.Location = New System.Drawing.Point(0, 0)
        Me.ActiveSyncStatusConfigurationSectionTitledBorder.Name = "ActiveSyncStatusConfigurationSectionTitledBorder"
        Me.ActiveSyncStatusConfigurationSectionTitledBorder.Size = New System.Drawing.Size(599, 43)
        Me.ActiveSyncStatusConfigurationSectionTitledBorder.TabIndex = 0
        Me.ActiveSyncStatusConfigurationSectionTitledBorder.TabStop = False
        Me.ActiveSyncStatusConfigurationSectionTitledBorder.Text = "ActiveSync Status"
        '
        'ActiveSyncEnabledCheckbox
        '
        Me.ActiveSyncEnabledCheckbox.AutoSize = True
        Me.ActiveSyncEnabledCheckbox.Location = New System.Drawing.Point(7, 20)
        Me.ActiveSyncEnabledCheckbox.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.ActiveSyncEnabledCheckbox.Name = "ActiveSyncEnabledCheckbox"
        Me.ActiveSyncEnabledCheckbox.Size = New System.Drawing.Size(122, 17)
        Me.ActiveSyncEnabledCheckbox.TabIndex = 0
        Me.ActiveSyncEnabledCheckbox.Text = "ActiveSync Enabled"
        Me.ActiveSyncEnabledCheckbox.UseVisualStyleBackColor = True
        '
        'ActiveSyncStatusConfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ActiveSyncStatusConfigurationSectionTitledBorder)
        Me.Name = "ActiveSyncStatusConfiguration"
        Me.Size = New System.Drawing.Size(599, 43)
        Me.ActiveSyncStatusConfigurationSectionTitledBorder.ResumeLayout(False)
        Me.ActiveSyncStatusConfigurationSectionTitledBorder.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ActiveSyncStatusConfigurationSectionTitledBorder As Windows.Forms.GroupBox
    Friend WithEvents ActiveSyncEnabledCheckbox As Windows.Forms.CheckBox

End Class
