<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PostofficeAllocation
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
        Me.PostofficeAllocationGroupBox = New System.Windows.Forms.GroupBox
        Me.TopLevelTableLayout = New System.Windows.Forms.TableLayoutPanel
        Me.AllocationList = New System.Windows.Forms.DataGridView
        Me.PostofficeNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.QuotaConsumptionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.QuotaAllocationColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ButtonPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.RefreshButton = New System.Windows.Forms.Button
        Me.TableLayoutAboveList = New System.Windows.Forms.TableLayoutPanel
        Me.AllocationEnabledCheckbox = New System.Windows.Forms.CheckBox
        Me.UnallocatedLicensesLabel = New System.Windows.Forms.Label
        Me.UnallocatedLicensesDisplay = New System.Windows.Forms.Label
        Me.ExplanationLabel = New System.Windows.Forms.Label
        Me.PostofficeAllocationGroupBox.SuspendLayout()
        Me.TopLevelTableLayout.SuspendLayout()
        CType(Me.AllocationList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonPanel.SuspendLayout()
        Me.TableLayoutAboveList.SuspendLayout()
        Me.SuspendLayout()
        '
        'PostofficeAllocationGroupBox
        '
        Me.PostofficeAllocationGroupBox.Controls.Add(Me.TopLevelTableLayout)
        Me.PostofficeAllocationGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PostofficeAllocationGroupBox.Location = New System.Drawing.Point(0, 0)
        Me.PostofficeAllocationGroupBox.Name = "PostofficeAllocationGroupBox"
        Me.PostofficeAllocationGroupBox.Size = New System.Drawing.Size(527, 271)
        Me.PostofficeAllocationGroupBox.TabIndex = 0
        Me.PostofficeAllocationGroupBox.TabStop = False
        Me.PostofficeAllocationGroupBox.Text = "Postoffice Allocation"
        '
        'TopLevelTableLayout
        '
        Me.TopLevelTableLayout.ColumnCount = 1
        Me.TopLevelTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TopLevelTableLayout.Controls.Add(Me.AllocationList, 0, 2)
        Me.TopLevelTableLayout.Controls.Add(Me.ButtonPanel, 0, 3)
        Me.TopLevelTableLayout.Controls.Add(Me.TableLayoutAboveList, 0, 1)
        Me.TopLevelTableLayout.Controls.Add(Me.ExplanationLabel, 0, 0)
        Me.TopLevelTableLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TopLevelTableLayout.Location = New System.Drawing.Point(3, 16)
        Me.TopLevelTableLayout.Name = "TopLevelTableLayout"
        Me.TopLevelTableLayout.RowCount = 4
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TopLevelTableLayout.Size = New System.Drawing.Size(521, 252)
        Me.TopLevelTableLayout.TabIndex = 2
        '
        'AllocationList
        '
        Me.AllocationList.AllowUserToAddRows = False
        Me.AllocationList.AllowUserToDeleteRows = False
        Me.AllocationList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AllocationList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PostofficeNameColumn, Me.QuotaConsumptionColumn, Me.QuotaAllocationColumn})
        Me.AllocationList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AllocationList.Location = New System.Drawing.Point(3, 57)
        Me.AllocationList.Name = "AllocationList"
        Me.AllocationList.RowHeadersVisible = False
        Me.AllocationList.Size = New System.Drawing.Size(515, 166)
        Me.AllocationList.TabIndex = 1
        '
        'PostofficeNameColumn
        '
        Me.PostofficeNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.PostofficeNameColumn.HeaderText = "Postoffice"
        Me.PostofficeNameColumn.Name = "PostofficeNameColumn"
        Me.PostofficeNameColumn.ReadOnly = True
        '
        'QuotaConsumptionColumn
        '
        Me.QuotaConsumptionColumn.HeaderText = "Used Licenses"
        Me.QuotaConsumptionColumn.Name = "QuotaConsumptionColumn"
        Me.QuotaConsumptionColumn.ReadOnly = True
        '
        'QuotaAllocationColumn
        '
        Me.QuotaAllocationColumn.HeaderText = "License Allocation"
        Me.QuotaAllocationColumn.Name = "QuotaAllocationColumn"
        Me.QuotaAllocationColumn.Width = 120
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.ApplyButton)
        Me.ButtonPanel.Controls.Add(Me.RefreshButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonPanel.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 226)
        Me.ButtonPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.Size = New System.Drawing.Size(521, 26)
        Me.ButtonPanel.TabIndex = 2
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(443, 3)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(75, 23)
        Me.ApplyButton.TabIndex = 0
        Me.ApplyButton.Text = "Apply"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'RefreshButton
        '
        Me.RefreshButton.Location = New System.Drawing.Point(362, 3)
        Me.RefreshButton.Name = "RefreshButton"
        Me.RefreshButton.Size = New System.Drawing.Size(75, 23)
        Me.RefreshButton.TabIndex = 1
        Me.RefreshButton.Text = "Refresh"
        Me.RefreshButton.UseVisualStyleBackColor = True
        '
        'TableLayoutAboveList
        '
        Me.TableLayoutAboveList.ColumnCount = 3
        Me.TableLayoutAboveList.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutAboveList.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutAboveList.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutAboveList.Controls.Add(Me.AllocationEnabledCheckbox, 0, 0)
        Me.TableLayoutAboveList.Controls.Add(Me.UnallocatedLicensesLabel, 1, 0)
        Me.TableLayoutAboveList.Controls.Add(Me.UnallocatedLicensesDisplay, 2, 0)
        Me.TableLayoutAboveList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutAboveList.Location = New System.Drawing.Point(0, 30)
        Me.TableLayoutAboveList.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutAboveList.Name = "TableLayoutAboveList"
        Me.TableLayoutAboveList.RowCount = 1
        Me.TableLayoutAboveList.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutAboveList.Size = New System.Drawing.Size(521, 24)
        Me.TableLayoutAboveList.TabIndex = 3
        '
        'AllocationEnabledCheckbox
        '
        Me.AllocationEnabledCheckbox.AutoSize = True
        Me.AllocationEnabledCheckbox.Location = New System.Drawing.Point(3, 3)
        Me.AllocationEnabledCheckbox.Name = "AllocationEnabledCheckbox"
        Me.AllocationEnabledCheckbox.Size = New System.Drawing.Size(188, 17)
        Me.AllocationEnabledCheckbox.TabIndex = 0
        Me.AllocationEnabledCheckbox.Text = "Allocate license limits by postoffice"
        Me.AllocationEnabledCheckbox.UseVisualStyleBackColor = True
        '
        'UnallocatedLicensesLabel
        '
        Me.UnallocatedLicensesLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UnallocatedLicensesLabel.Location = New System.Drawing.Point(324, 0)
        Me.UnallocatedLicensesLabel.Name = "UnallocatedLicensesLabel"
        Me.UnallocatedLicensesLabel.Size = New System.Drawing.Size(114, 24)
        Me.UnallocatedLicensesLabel.TabIndex = 1
        Me.UnallocatedLicensesLabel.Text = "Unallocated Licenses:"
        Me.UnallocatedLicensesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UnallocatedLicensesDisplay
        '
        Me.UnallocatedLicensesDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UnallocatedLicensesDisplay.Location = New System.Drawing.Point(444, 0)
        Me.UnallocatedLicensesDisplay.Name = "UnallocatedLicensesDisplay"
        Me.UnallocatedLicensesDisplay.Size = New System.Drawing.Size(74, 24)
        Me.UnallocatedLicensesDisplay.TabIndex = 2
        Me.UnallocatedLicensesDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ExplanationLabel
        '
        Me.ExplanationLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExplanationLabel.Location = New System.Drawing.Point(3, 0)
        Me.ExplanationLabel.Name = "ExplanationLabel"
        Me.ExplanationLabel.Size = New System.Drawing.Size(515, 30)
        Me.ExplanationLabel.TabIndex = 4
        Me.ExplanationLabel.Text = "By default, any user in any postoffice can consume a user license. Use this secti" & _
            "on to restrict how many users from each postoffice may consume licenses."
        '
        'PostofficeAllocation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PostofficeAllocationGroupBox)
        Me.Name = "PostofficeAllocation"
        Me.Size = New System.Drawing.Size(527, 271)
        Me.PostofficeAllocationGroupBox.ResumeLayout(False)
        Me.TopLevelTableLayout.ResumeLayout(False)
        CType(Me.AllocationList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonPanel.ResumeLayout(False)
        Me.TableLayoutAboveList.ResumeLayout(False)
        Me.TableLayoutAboveList.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PostofficeAllocationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents AllocationEnabledCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents TopLevelTableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents AllocationList As System.Windows.Forms.DataGridView
    Friend WithEvents PostofficeNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuotaConsumptionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuotaAllocationColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents TableLayoutAboveList As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents UnallocatedLicensesLabel As System.Windows.Forms.Label
    Friend WithEvents UnallocatedLicensesDisplay As System.Windows.Forms.Label
    Friend WithEvents RefreshButton As System.Windows.Forms.Button
    Friend WithEvents ExplanationLabel As System.Windows.Forms.Label

End Class
