<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigureAutoDiscoverDomainResolutionWindow
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConfigureAutoDiscoverDomainResolutionWindow))
        Me.RootLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonsLayout = New System.Windows.Forms.FlowLayoutPanel()
        Me.CancelChangesButton = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.ConfigureAutoDiscoverDomainResolution = New CylaTia.Administration.ActiveSync.ConfigureAutoDiscoverDomainResolution()
        Me.RootLayout.SuspendLayout()
        Me.ButtonsLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'RootLayout
        '
        Me.RootLayout.ColumnCount = 1
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.RootLayout.Controls.Add(Me.ConfigureAutoDiscoverDomainResolution, 0, 0)
        Me.RootLayout.Controls.Add(Me.ButtonsLayout, 0, 1)
        Me.RootLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RootLayout.Location = New System.Drawing.Point(0, 0)
        Me.RootLayout.Name = "RootLayout"
        Me.RootLayout.RowCount = 2
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RootLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.RootLayout.Size = New System.Drawing.Size(508, 201)
        Me.RootLayout.TabIndex = 1
        '
        'ButtonsLayout
        '
        Me.ButtonsLayout.Controls.Add(Me.CancelChangesButton)
        Me.ButtonsLayout.Controls.Add(Me.OKButton)
        Me.ButtonsLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonsLayout.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.ButtonsLayout.Location = New System.Drawing.Point(0, 171)
        Me.ButtonsLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonsLayout.Name = "ButtonsLayout"
        Me.ButtonsLayout.Size = New System.Drawing.Size(508, 30)
        Me.ButtonsLayout.TabIndex = 1
        '
        'CancelChangesButton
        '
        Me.CancelChangesButton.Location = New System.Drawing.Point(430, 3)
        Me.CancelChangesButton.Name = "CancelChangesButton"
        Me.CancelChangesButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelChangesButton.TabIndex = 0
        Me.CancelChangesButton.Text = "Cancel"
        Me.CancelChangesButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(349, 3)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'ConfigureAutoDiscoverDomainResolution
        '
        Me.ConfigureAutoDiscoverDomainResolution.AutoDiscoverHost = ""
        Me.ConfigureAutoDiscoverDomainResolution.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConfigureAutoDiscoverDomainResolution.Location = New System.Drawing.Point(3, 3)
        Me.ConfigureAutoDiscoverDomainResolution.Name = "ConfigureAutoDiscoverDomainResolution"
        Me.ConfigureAutoDiscoverDomainResolution.Size = New System.Drawing.Size(502, 165)
        Me.ConfigureAutoDiscoverDomainResolution.TabIndex = 0
        Me.ConfigureAutoDiscoverDomainResolution.UsesSsl = False
        '
        'ConfigureAutoDiscoverDomainResolutionWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(508, 201)
        Me.Controls.Add(Me.RootLayout)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ConfigureAutoDiscoverDomainResolutionWindow"
        Me.Text = "Configure AutoDiscover Domain Resoultion"
        Me.RootLayout.ResumeLayout(False)
        Me.ButtonsLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ConfigureAutoDiscoverDomainResolution As CylaTia.Administration.ActiveSync.ConfigureAutoDiscoverDomainResolution
    Friend WithEvents RootLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonsLayout As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents CancelChangesButton As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
