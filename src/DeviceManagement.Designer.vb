<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeviceManagement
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
        Me.TopLevelTableLayout = New System.Windows.Forms.TableLayoutPanel
        Me.FilterLayout = New System.Windows.Forms.TableLayoutPanel
        Me.PostofficeFilterLabel = New System.Windows.Forms.Label
        Me.PostofficeFilterDropDownList = New System.Windows.Forms.ComboBox
        Me.ActionsLayout = New System.Windows.Forms.FlowLayoutPanel
        Me.ClearSynchronisationDataButton = New System.Windows.Forms.Button
        Me.RemoteWipeButton = New System.Windows.Forms.Button
        Me.CancelRemoteWipeButton = New System.Windows.Forms.Button
        Me.RefreshButton = New System.Windows.Forms.Button
        Me.DevicesList = New System.Windows.Forms.ListView
        Me.MailboxColumn = New System.Windows.Forms.ColumnHeader
        Me.PostofficeColumn = New System.Windows.Forms.ColumnHeader
        Me.DeviceColumn = New System.Windows.Forms.ColumnHeader
        Me.RemoteWipeStatusColumn = New System.Windows.Forms.ColumnHeader
        Me.ExplanationLabel = New System.Windows.Forms.Label
        Me.TopLevelTableLayout.SuspendLayout()
        Me.FilterLayout.SuspendLayout()
        Me.ActionsLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'TopLevelTableLayout
        '
        Me.TopLevelTableLayout.ColumnCount = 1
        Me.TopLevelTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TopLevelTableLayout.Controls.Add(Me.FilterLayout, 0, 1)
        Me.TopLevelTableLayout.Controls.Add(Me.ActionsLayout, 0, 3)
        Me.TopLevelTableLayout.Controls.Add(Me.DevicesList, 0, 2)
        Me.TopLevelTableLayout.Controls.Add(Me.ExplanationLabel, 0, 0)
        Me.TopLevelTableLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TopLevelTableLayout.Location = New System.Drawing.Point(0, 0)
        Me.TopLevelTableLayout.Name = "TopLevelTableLayout"
        Me.TopLevelTableLayout.RowCount = 4
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TopLevelTableLayout.Size = New System.Drawing.Size(665, 465)
        Me.TopLevelTableLayout.TabIndex = 0
        '
        'FilterLayout
        '
        Me.FilterLayout.ColumnCount = 2
        Me.FilterLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.FilterLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.FilterLayout.Controls.Add(Me.PostofficeFilterLabel, 0, 0)
        Me.FilterLayout.Controls.Add(Me.PostofficeFilterDropDownList, 1, 0)
        Me.FilterLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilterLayout.Location = New System.Drawing.Point(0, 20)
        Me.FilterLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.FilterLayout.Name = "FilterLayout"
        Me.FilterLayout.RowCount = 1
        Me.FilterLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.FilterLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.FilterLayout.Size = New System.Drawing.Size(665, 26)
        Me.FilterLayout.TabIndex = 0
        '
        'PostofficeFilterLabel
        '
        Me.PostofficeFilterLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PostofficeFilterLabel.Location = New System.Drawing.Point(3, 0)
        Me.PostofficeFilterLabel.Name = "PostofficeFilterLabel"
        Me.PostofficeFilterLabel.Size = New System.Drawing.Size(99, 26)
        Me.PostofficeFilterLabel.TabIndex = 0
        Me.PostofficeFilterLabel.Text = "Filter by postoffice:"
        Me.PostofficeFilterLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PostofficeFilterDropDownList
        '
        Me.PostofficeFilterDropDownList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PostofficeFilterDropDownList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PostofficeFilterDropDownList.FormattingEnabled = True
        Me.PostofficeFilterDropDownList.Location = New System.Drawing.Point(108, 3)
        Me.PostofficeFilterDropDownList.Name = "PostofficeFilterDropDownList"
        Me.PostofficeFilterDropDownList.Size = New System.Drawing.Size(554, 21)
        Me.PostofficeFilterDropDownList.TabIndex = 1
        '
        'ActionsLayout
        '
        Me.ActionsLayout.Controls.Add(Me.ClearSynchronisationDataButton)
        Me.ActionsLayout.Controls.Add(Me.RemoteWipeButton)
        Me.ActionsLayout.Controls.Add(Me.CancelRemoteWipeButton)
        Me.ActionsLayout.Controls.Add(Me.RefreshButton)
        Me.ActionsLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ActionsLayout.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.ActionsLayout.Location = New System.Drawing.Point(0, 435)
        Me.ActionsLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.ActionsLayout.Name = "ActionsLayout"
        Me.ActionsLayout.Size = New System.Drawing.Size(665, 30)
        Me.ActionsLayout.TabIndex = 1
        '
        'ClearSynchronisationDataButton
        '
        Me.ClearSynchronisationDataButton.Enabled = False
        Me.ClearSynchronisationDataButton.Location = New System.Drawing.Point(502, 3)
        Me.ClearSynchronisationDataButton.Name = "ClearSynchronisationDataButton"
        Me.ClearSynchronisationDataButton.Size = New System.Drawing.Size(160, 23)
        Me.ClearSynchronisationDataButton.TabIndex = 0
        Me.ClearSynchronisationDataButton.Text = "Clear Synchronisation Data"
        Me.ClearSynchronisationDataButton.UseVisualStyleBackColor = True
        '
        'RemoteWipeButton
        '
        Me.RemoteWipeButton.Enabled = False
        Me.RemoteWipeButton.Location = New System.Drawing.Point(336, 3)
        Me.RemoteWipeButton.Name = "RemoteWipeButton"
        Me.RemoteWipeButton.Size = New System.Drawing.Size(160, 23)
        Me.RemoteWipeButton.TabIndex = 1
        Me.RemoteWipeButton.Text = "Remote Wipe"
        Me.RemoteWipeButton.UseVisualStyleBackColor = True
        '
        'CancelRemoteWipeButton
        '
        Me.CancelRemoteWipeButton.Enabled = False
        Me.CancelRemoteWipeButton.Location = New System.Drawing.Point(170, 3)
        Me.CancelRemoteWipeButton.Name = "CancelRemoteWipeButton"
        Me.CancelRemoteWipeButton.Size = New System.Drawing.Size(160, 23)
        Me.CancelRemoteWipeButton.TabIndex = 2
        Me.CancelRemoteWipeButton.Text = "Cancel Remote Wipe"
        Me.CancelRemoteWipeButton.UseVisualStyleBackColor = True
        '
        'RefreshButton
        '
        Me.RefreshButton.Location = New System.Drawing.Point(4, 3)
        Me.RefreshButton.Name = "RefreshButton"
        Me.RefreshButton.Size = New System.Drawing.Size(160, 23)
        Me.RefreshButton.TabIndex = 3
        Me.RefreshButton.Text = "Refresh"
        Me.RefreshButton.UseVisualStyleBackColor = True
        '
        'DevicesList
        '
        Me.DevicesList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.MailboxColumn, Me.PostofficeColumn, Me.DeviceColumn, Me.RemoteWipeStatusColumn})
        Me.DevicesList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DevicesList.FullRowSelect = True
        Me.DevicesList.HideSelection = False
        Me.DevicesList.Location = New System.Drawing.Point(3, 49)
        Me.DevicesList.Name = "DevicesList"
        Me.DevicesList.Size = New System.Drawing.Size(659, 383)
        Me.DevicesList.TabIndex = 2
        Me.DevicesList.UseCompatibleStateImageBehavior = False
        Me.DevicesList.View = System.Windows.Forms.View.Details
        '
        'MailboxColumn
        '
        Me.MailboxColumn.Text = "Mailbox"
        Me.MailboxColumn.Width = 150
        '
        'PostofficeColumn
        '
        Me.PostofficeColumn.Text = "Postoffice"
        Me.PostofficeColumn.Width = 150
        '
        'DeviceColumn
        '
        Me.DeviceColumn.Text = "Device"
        Me.DeviceColumn.Width = 150
        '
        'RemoteWipeStatusColumn
        '
        Me.RemoteWipeStatusColumn.Text = "Remote Wipe Status"
        Me.RemoteWipeStatusColumn.Width = 150
        '
        'ExplanationLabel
        '
        Me.ExplanationLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExplanationLabel.Location = New System.Drawing.Point(3, 0)
        Me.ExplanationLabel.Name = "ExplanationLabel"
        Me.ExplanationLabel.Size = New System.Drawing.Size(659, 20)
        Me.ExplanationLabel.TabIndex = 3
        Me.ExplanationLabel.Text = "Devices that currently have a server side cache:"
        '
        'DeviceManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TopLevelTableLayout)
        Me.Name = "DeviceManagement"
        Me.Size = New System.Drawing.Size(665, 465)
        Me.TopLevelTableLayout.ResumeLayout(False)
        Me.FilterLayout.ResumeLayout(False)
        Me.ActionsLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TopLevelTableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FilterLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PostofficeFilterLabel As System.Windows.Forms.Label
    Friend WithEvents PostofficeFilterDropDownList As System.Windows.Forms.ComboBox
    Friend WithEvents ActionsLayout As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ClearSynchronisationDataButton As System.Windows.Forms.Button
    Friend WithEvents RemoteWipeButton As System.Windows.Forms.Button
    Friend WithEvents DevicesList As System.Windows.Forms.ListView
    Friend WithEvents CancelRemoteWipeButton As System.Windows.Forms.Button
    Friend WithEvents RefreshButton As System.Windows.Forms.Button
    Friend WithEvents MailboxColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents PostofficeColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents DeviceColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents RemoteWipeStatusColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ExplanationLabel As System.Windows.Forms.Label

End Class
