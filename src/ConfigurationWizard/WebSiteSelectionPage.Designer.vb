Namespace ConfigurationWizard

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class WebSiteSelectionPage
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
            Me.IisIntegration = New CylaTia.Administration.ActiveSync.IisIntegration
            Me.SuspendLayout()
            '
            'Sidebar
            '
            Me.Sidebar.BackgroundImage = Global.CylaTia.Administration.ActiveSync.My.Resources.Resources.WizardSidebar
            Me.Sidebar.Size = New System.Drawing.Size(165, 440)
            '
            'IisIntegration
            '
            Me.IisIntegration.Dock = System.Windows.Forms.DockStyle.Fill
            Me.IisIntegration.Name = "IisIntegration"
            Me.IisIntegration.TabIndex = 0
            '
            'WebSiteSelectionPage
            '
            Me.Controls.Add(Me.IisIntegration)
            Me.Name = "WebSiteSelectionPage"
            Me.Size = New System.Drawing.Size(760, 440)
            Me.Controls.SetChildIndex(Me.IisIntegration, 0)
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents IisIntegration As CylaTia.Administration.ActiveSync.IisIntegration

    End Class
End Namespace
