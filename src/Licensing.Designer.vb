<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Licensing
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
        Me.LicensingTopLevelTableLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.LicenseStatus = New CylaTia.Administration.ActiveSync.LicenseStatus()
        Me.PostofficeAllocation = New CylaTia.Administration.ActiveSync.PostofficeAllocation()
        Me.LicensingTopLevelTableLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'LicensingTopLevelTableLayout
        '
        Me.LicensingTopLevelTableLayout.ColumnCount = 1
        Me.LicensingTopLevelTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LicensingTopLevelTableLayout.Controls.Add(Me.LicenseStatus, 0, 0)
        Me.LicensingTopLevelTableLayout.Controls.Add(Me.PostofficeAllocation, 0, 1)
        Me.LicensingTopLevelTableLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LicensingTopLevelTableLayout.Location = New System.Drawing.Point(0, 0)
        Me.LicensingTopLevelTableLayout.Name = "LicensingTopLevelTableLayout"
        Me.LicensingTopLevelTableLayout.RowCount = 2
        Me.LicensingTopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.LicensingTopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LicensingTopLevelTableLayout.Size = New System.Drawing.Size(579, 362)
        Me.LicensingTopLevelTableLayout.TabIndex = 0
        '
        'LicenseStatus
        '
        Me.LicenseStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LicenseStatus.License = Nothing
        Me.LicenseStatus.Location = New System.Drawing.Point(3, 3)
        Me.LicenseStatus.Name = "LicenseStatus"
        Me.LicenseStatus.Size = New System.Drawing.Size(573, 144)
        Me.LicenseStatus.TabIndex = 0
        '
        'PostofficeAllocation
        '
        Me.PostofficeAllocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PostofficeAllocation.License = Nothing
        Me.PostofficeAllocation.Location = New System.Drawing.Point(3, 153)
        Me.PostofficeAllocation.Name = "PostofficeAllocation"
        Me.PostofficeAllocation.Size = New System.Drawing.Size(573, 206)
        Me.PostofficeAllocation.TabIndex = 1
        '
        'Licensing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LicensingTopLevelTableLayout)
        Me.Name = "Licensing"
        Me.Size = New System.Drawing.Size(579, 362)
        Me.LicensingTopLevelTableLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LicensingTopLevelTableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LicenseStatus As CylaTia.Administration.ActiveSync.LicenseStatus
    Friend WithEvents PostofficeAllocation As CylaTia.Administration.ActiveSync.PostofficeAllocation

End Class
