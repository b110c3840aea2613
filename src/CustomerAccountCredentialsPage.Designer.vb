<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomerAccountCredentialsPage
    Inherits Wizard.UI.ExternalWizardPage

    'UserControl overrides dispose to clean up the component list.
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
        Me.EnterCredentialsPrompt = New System.Windows.Forms.Label
        Me.AccountNameLabel = New System.Windows.Forms.Label
        Me.PasswordLabel = New System.Windows.Forms.Label
        Me.AccountNameTextBox = New System.Windows.Forms.TextBox
        Me.PasswordTextBox = New System.Windows.Forms.TextBox
        Me.FeedbackLabel = New System.Windows.Forms.Label
        Me.PurchaseLicenseButton = New System.Windows.Forms.Button
        Me.TopLevelTableLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'Sidebar
        '
        Me.Sidebar.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Sidebar.BackgroundImage = Global.CylaTia.Administration.ActiveSync.My.Resources.Resources.WizardSidebar
        Me.Sidebar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Sidebar.Size = New System.Drawing.Size(165, 320)
        '
        'TopLevelTableLayout
        '
        Me.TopLevelTableLayout.ColumnCount = 4
        Me.TopLevelTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 185.0!))
        Me.TopLevelTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.TopLevelTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TopLevelTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TopLevelTableLayout.Controls.Add(Me.EnterCredentialsPrompt, 1, 1)
        Me.TopLevelTableLayout.Controls.Add(Me.AccountNameLabel, 1, 2)
        Me.TopLevelTableLayout.Controls.Add(Me.PasswordLabel, 1, 3)
        Me.TopLevelTableLayout.Controls.Add(Me.AccountNameTextBox, 2, 2)
        Me.TopLevelTableLayout.Controls.Add(Me.PasswordTextBox, 2, 3)
        Me.TopLevelTableLayout.Controls.Add(Me.FeedbackLabel, 1, 4)
        Me.TopLevelTableLayout.Controls.Add(Me.PurchaseLicenseButton, 2, 5)
        Me.TopLevelTableLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TopLevelTableLayout.Location = New System.Drawing.Point(0, 0)
        Me.TopLevelTableLayout.Name = "TopLevelTableLayout"
        Me.TopLevelTableLayout.RowCount = 7
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TopLevelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TopLevelTableLayout.Size = New System.Drawing.Size(580, 320)
        Me.TopLevelTableLayout.TabIndex = 1
        '
        'EnterCredentialsPrompt
        '
        Me.TopLevelTableLayout.SetColumnSpan(Me.EnterCredentialsPrompt, 2)
        Me.EnterCredentialsPrompt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EnterCredentialsPrompt.Location = New System.Drawing.Point(188, 82)
        Me.EnterCredentialsPrompt.Name = "EnterCredentialsPrompt"
        Me.EnterCredentialsPrompt.Size = New System.Drawing.Size(369, 40)
        Me.EnterCredentialsPrompt.TabIndex = 0
        Me.EnterCredentialsPrompt.Text = "Enter your CylaTia Online Services customer account credentials."
        Me.EnterCredentialsPrompt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AccountNameLabel
        '
        Me.AccountNameLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AccountNameLabel.Location = New System.Drawing.Point(188, 122)
        Me.AccountNameLabel.Name = "AccountNameLabel"
        Me.AccountNameLabel.Size = New System.Drawing.Size(134, 24)
        Me.AccountNameLabel.TabIndex = 1
        Me.AccountNameLabel.Text = "Account Name:"
        Me.AccountNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PasswordLabel
        '
        Me.PasswordLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PasswordLabel.Location = New System.Drawing.Point(188, 146)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(134, 24)
        Me.PasswordLabel.TabIndex = 2
        Me.PasswordLabel.Text = "Password:"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AccountNameTextBox
        '
        Me.AccountNameTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AccountNameTextBox.Location = New System.Drawing.Point(325, 122)
        Me.AccountNameTextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.AccountNameTextBox.Name = "AccountNameTextBox"
        Me.AccountNameTextBox.Size = New System.Drawing.Size(235, 20)
        Me.AccountNameTextBox.TabIndex = 3
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PasswordTextBox.Location = New System.Drawing.Point(325, 146)
        Me.PasswordTextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTextBox.Size = New System.Drawing.Size(235, 20)
        Me.PasswordTextBox.TabIndex = 4
        '
        'FeedbackLabel
        '
        Me.TopLevelTableLayout.SetColumnSpan(Me.FeedbackLabel, 2)
        Me.FeedbackLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FeedbackLabel.Location = New System.Drawing.Point(188, 170)
        Me.FeedbackLabel.Name = "FeedbackLabel"
        Me.FeedbackLabel.Size = New System.Drawing.Size(369, 40)
        Me.FeedbackLabel.TabIndex = 5
        Me.FeedbackLabel.Text = "Feedback"
        Me.FeedbackLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FeedbackLabel.Visible = False
        '
        'PurchaseLicenseButton
        '
        Me.PurchaseLicenseButton.Location = New System.Drawing.Point(328, 213)
        Me.PurchaseLicenseButton.Name = "PurchaseLicenseButton"
        Me.PurchaseLicenseButton.Size = New System.Drawing.Size(75, 22)
        Me.PurchaseLicenseButton.TabIndex = 6
        Me.PurchaseLicenseButton.Text = "Purchase..."
        Me.PurchaseLicenseButton.UseVisualStyleBackColor = True
        Me.PurchaseLicenseButton.Visible = False
        '
        'CustomerAccountCredentialsPage
        '
        Me.Controls.Add(Me.TopLevelTableLayout)
        Me.Name = "CustomerAccountCredentialsPage"
        Me.Size = New System.Drawing.Size(580, 320)
        Me.Controls.SetChildIndex(Me.TopLevelTableLayout, 0)
        Me.Controls.SetChildIndex(Me.Sidebar, 0)
        Me.TopLevelTableLayout.ResumeLayout(False)
        Me.TopLevelTableLayout.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TopLevelTableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents EnterCredentialsPrompt As System.Windows.Forms.Label
    Friend WithEvents AccountNameLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents AccountNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FeedbackLabel As System.Windows.Forms.Label
    Friend WithEvents PurchaseLicenseButton As System.Windows.Forms.Button

End Class
