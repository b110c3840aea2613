<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Verification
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
        Me.VerificationGroupBox = New System.Windows.Forms.GroupBox
        Me.VerifyLabel = New System.Windows.Forms.Label
        Me.VerificationLink = New System.Windows.Forms.LinkLabel
        Me.VerificationGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'VerificationGroupBox
        '
        Me.VerificationGroupBox.Controls.Add(Me.VerifyLabel)
        Me.VerificationGroupBox.Controls.Add(Me.VerificationLink)
        Me.VerificationGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VerificationGroupBox.Location = New System.Drawing.Point(0, 0)
        Me.VerificationGroupBox.Name = "VerificationGroupBox"
        Me.VerificationGroupBox.Size = New System.Drawing.Size(678, 499)
        Me.VerificationGroupBox.TabIndex = 0
        Me.VerificationGroupBox.TabStop = False
        Me.VerificationGroupBox.Text = "Verification"
        '
        'VerifyLabel
        '
        Me.VerifyLabel.AutoSize = True
        Me.VerifyLabel.Location = New System.Drawing.Point(6, 24)
        Me.VerifyLabel.Name = "VerifyLabel"
        Me.VerifyLabel.Size = New System.Drawing.Size(438, 13)
        Me.VerifyLabel.TabIndex = 0
        Me.VerifyLabel.Text = "You can verify that your ActiveSync installation is functioning correctly at the " & _
            "following URL:"
        '
        'VerificationLink
        '
        Me.VerificationLink.AutoSize = True
        Me.VerificationLink.Location = New System.Drawing.Point(6, 44)
        Me.VerificationLink.Name = "VerificationLink"
        Me.VerificationLink.Size = New System.Drawing.Size(302, 13)
        Me.VerificationLink.TabIndex = 1
        Me.VerificationLink.TabStop = True
        Me.VerificationLink.Text = "https://www.cylatia.com/tools/activesync/verification.asp"
        '
        'Verification
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.VerificationGroupBox)
        Me.Name = "Verification"
        Me.Size = New System.Drawing.Size(678, 499)
        Me.VerificationGroupBox.ResumeLayout(False)
        Me.VerificationGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VerificationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents VerifyLabel As System.Windows.Forms.Label
    Friend WithEvents VerificationLink As System.Windows.Forms.LinkLabel

End Class
