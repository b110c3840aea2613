Namespace ConfigurationWizard

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class DomainResolutionPage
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
            Me.DomainResolution = New CylaTia.Administration.ActiveSync.ConfigureAutoDiscoverDomainResolution
            Me.SuspendLayout()
            '
            'Sidebar
            '
            Me.Sidebar.BackgroundImage = Global.CylaTia.Administration.ActiveSync.My.Resources.Resources.WizardSidebar
            Me.Sidebar.Size = New System.Drawing.Size(165, 440)
            '
            'DomainResolution
            '
            Me.DomainResolution.Dock = System.Windows.Forms.DockStyle.Fill
            Me.DomainResolution.Name = "DomainResolution"
            Me.DomainResolution.TabIndex = 0
            '
            'DomainResolutionPage
            '
            Me.Controls.Add(Me.DomainResolution)
            Me.Name = "DomainResolutionPage"
            Me.Size = New System.Drawing.Size(760, 440)
            Me.Controls.SetChildIndex(Me.DomainResolution, 0)
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents DomainResolution As CylaTia.Administration.ActiveSync.ConfigureAutoDiscoverDomainResolution

    End Class
End Namespace
