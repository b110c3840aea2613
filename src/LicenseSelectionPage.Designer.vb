<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseSelectionPage
    Inherits Wizard.UI.ExternalWizardPage

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TopLevelTableLayout = New System.Windows.Forms.TableLayoutPanel
        Me.InstructionalLabel = New System.Windows.Forms.Label
        Me.LicensesList = New System.Windows.Forms.ListView
        Me.LicenseKeyColumn = New System.Windows.Forms.ColumnHeader
        Me.ExpiryColumn = New System.Windows.Forms.ColumnHeader
        Me.UserLicensesColumn = New System.Windows.Forms.ColumnHeader
        Me.LicensesConsumedColumn = New System.Windows.Forms.ColumnHeader
        Me.TopLevelTableLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'Sidebar
        '
        Me.Sidebar.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Sidebar.BackgroundImage = My.Resources.Resources.WizardSidebar
        Me.Sidebar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Sidebar.Size = New System.Drawing.Size(165, 320)
        '
        'TopLevelTableLayout
        '
        Me.TopLevelTableLayout.ColumnCount = 2
        Me.TopLevelTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 165.0!))
        Me.TopLevelTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TopLevelTableLayout.Controls.Add(Me.InstructionalLabel, 1, 0)
        Me.TopLevelTableLayout.Controls.Add(Me.LicensesList, 1, 1)
        Me.TopLevelTableLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TopLevelTableLayout.Location = New System.Drawing.Point(0, 0)
        Me.TopLevelTableLayout.Name = "TopLevelTableLayout"
        Me.TopLevelTableLayout.RowCount = 2
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TopLevelTableLayout.Size = New System.Drawing.Size(580, 320)
        Me.TopLevelTableLayout.TabIndex = 1
        '
        'InstructionalLabel
        '
        Me.InstructionalLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InstructionalLabel.Location = New System.Drawing.Point(185, 0)
        Me.InstructionalLabel.Margin = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.InstructionalLabel.Name = "InstructionalLabel"
        Me.InstructionalLabel.Size = New System.Drawing.Size(395, 60)
        Me.InstructionalLabel.TabIndex = 0
        Me.InstructionalLabel.Text = "Select the license you wish to activate."
        Me.InstructionalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LicensesList
        '
        Me.LicensesList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.LicenseKeyColumn, Me.ExpiryColumn, Me.UserLicensesColumn, Me.LicensesConsumedColumn})
        Me.LicensesList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LicensesList.FullRowSelect = True
        Me.LicensesList.HideSelection = False
        Me.LicensesList.Location = New System.Drawing.Point(185, 80)
        Me.LicensesList.Margin = New System.Windows.Forms.Padding(20)
        Me.LicensesList.MultiSelect = False
        Me.LicensesList.Name = "LicensesList"
        Me.LicensesList.Size = New System.Drawing.Size(375, 220)
        Me.LicensesList.TabIndex = 1
        Me.LicensesList.UseCompatibleStateImageBehavior = False
        Me.LicensesList.View = System.Windows.Forms.View.Details
        '
        'LicenseKeyColumn
        '
        Me.LicenseKeyColumn.Text = "License Key"
        Me.LicenseKeyColumn.Width = 100
        '
        'ExpiryColumn
        '
        Me.ExpiryColumn.Text = "Expiry"
        Me.ExpiryColumn.Width = 80
        '
        'UserLicensesColumn
        '
        Me.UserLicensesColumn.Text = "User Licenses"
        Me.UserLicensesColumn.Width = 90
        '
        'LicensesConsumedColumn
        '
        Me.LicensesConsumedColumn.Text = "Consumed"
        Me.LicensesConsumedColumn.Width = 80
        '
        'LicenseSelectionPage
        '
        Me.Controls.Add(Me.TopLevelTableLayout)
        Me.Name = "LicenseSelectionPage"
        Me.Size = New System.Drawing.Size(580, 320)
        Me.Controls.SetChildIndex(Me.TopLevelTableLayout, 0)
        Me.Controls.SetChildIndex(Me.Sidebar, 0)
        Me.TopLevelTableLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TopLevelTableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents InstructionalLabel As System.Windows.Forms.Label
    Friend WithEvents LicensesList As System.Windows.Forms.ListView
    Friend WithEvents LicenseKeyColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ExpiryColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents UserLicensesColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents LicensesConsumedColumn As System.Windows.Forms.ColumnHeader

End Class
